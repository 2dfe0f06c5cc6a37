Imports System.IO
Imports ClosedXML.Excel

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>One test a job, through the real window, on catalog rows that each test writes.</summary>
Public Class JobTests

    <Fact>
    Sub Start_FillsEveryListAndListsCompaniesByCa()
        ' Sample writes three companies whose ca values are 5200000, 9100000 and 800000. The lists
        ' below show "Oricare" first and then names in alphabetical order, while the grid lists
        ' companies by ca from highest to lowest: Motor Sud, Agro Nord, Fructa Vest.
        Sample()
        Using f = Open()
            Assert.Equal({"Oricare", "Import", "Export"}, Names(f.CboCat))
            Assert.Equal({"Oricare", "Masini si aparate", "Produse vegetale"}, Names(f.CboSect))
            Assert.Equal({"Oricare", "Cereale", "Fructe", "Motoare"}, Names(f.CboSubsect))
            Assert.Equal({"Oricare", "Franta", "Germania", "Italia"}, Names(f.CboTara))
            Assert.Equal({"Oricare", "Bucuresti", "Cluj"}, Names(f.CboJud))
            Assert.Equal({"Motor Sud SA", "Agro Nord SRL", "Fructa Vest SRL"}, Firms(f))
        End Using
    End Sub

    <Fact>
    Sub Cascade_CategoryRefillsSectionsAndSectionRefillsSubsections()
        Sample()
        Using f = Open()
            ' Only the link from 1001 to subsection 1 (Cereale) has category 1, so Import leaves
            ' only that subsection's section. Export links reach subsections 2 and 3, which lie in
            ' both sections.
            Pick(f.CboCat, "Import")
            Assert.Equal({"Oricare", "Produse vegetale"}, Names(f.CboSect))
            Pick(f.CboCat, "Export")
            Assert.Equal({"Oricare", "Masini si aparate", "Produse vegetale"}, Names(f.CboSect))
            ' Section 2 owns only subsection 3, so only Motoare follows "Oricare".
            Pick(f.CboSect, "Masini si aparate")
            Assert.Equal({"Oricare", "Motoare"}, Names(f.CboSubsect))
        End Using
    End Sub

    <Fact>
    Sub Search_FiltersByEachCriterionAndSaysWhenNothingMatches()
        Sample()
        Using f = Open()
            ' Each search first clicks Button2, which clears every criterion (see the reset test),
            ' so each assertion below checks one setup on its own.
            Dim search = Function(setup As Action) As String()
                             f.Button2.PerformClick()
                             setup()
                             f.BtnCauta.PerformClick()
                             Return Firms(f)
                         End Function
            Assert.Equal({"Agro Nord SRL"}, search(Sub() Pick(f.CboCat, "Import")))
            Assert.Equal({"Motor Sud SA"}, search(Sub() Pick(f.CboSect, "Masini si aparate")))
            Assert.Equal({"Agro Nord SRL", "Fructa Vest SRL"}, search(Sub() Pick(f.CboSubsect, "Fructe")))
            Assert.Equal({"Agro Nord SRL"}, search(Sub() Pick(f.CboTara, "Italia")))
            Assert.Equal({"Agro Nord SRL", "Fructa Vest SRL"}, search(Sub() Pick(f.CboJud, "Cluj")))
            ' With CboFirma on its first entry, only Agro Nord matches "a", though Motor Sud SA
            ' and Fructa Vest also contain an a. The next case shows that index 1 matches a name
            ' holding the text anywhere.
            Assert.Equal({"Agro Nord SRL"}, search(Sub() f.TxtFirma.Text = "a"))
            Assert.Equal({"Motor Sud SA", "Agro Nord SRL", "Fructa Vest SRL"}, search(Sub()
                                                                                         f.CboFirma.SelectedIndex = 1
                                                                                         f.TxtFirma.Text = "a"
                                                                                     End Sub))
            ' Criteria combine. Export keeps 1001, 1002 and 1003, Cluj keeps 1001 and 1003, and
            ' "f" at the start of the name leaves only Fructa Vest.
            Assert.Equal({"Fructa Vest SRL"}, search(Sub()
                                                         Pick(f.CboCat, "Export")
                                                         Pick(f.CboJud, "Cluj")
                                                         f.TxtFirma.Text = "f"
                                                     End Sub))
            f.Button2.PerformClick()
            f.TxtFirma.Text = "zzz"
            ' No name holds "zzz", so the search shows one message box, which Answer closes with
            ' OK, and the results group is hidden.
            Dim said = Answer("OK", Sub() f.BtnCauta.PerformClick())
            Assert.Equal("Nu exista nici o inregistrare corespunzatoare criteriilor selectate", said)
            Assert.False(f.GroupBox2.Visible)
        End Using
    End Sub

    <Fact>
    Sub Reset_ClearsEveryCriterionAndReloadsAllCompanies()
        Sample()
        Using f = Open()
            Pick(f.CboCat, "Export")
            Pick(f.CboJud, "Bucuresti")
            f.CboFirma.SelectedIndex = 1
            f.TxtFirma.Text = "sud"
            f.BtnCauta.PerformClick()
            Assert.Equal({"Motor Sud SA"}, Firms(f))
            f.Button2.PerformClick()
            ' After Button2, every list is back on its first entry and the grid again holds all
            ' three companies in ca order.
            For Each c In {f.CboCat, f.CboSect, f.CboSubsect, f.CboTara, f.CboJud, f.CboFirma}
                Assert.Equal(0, c.SelectedIndex)
            Next
            Assert.Equal("", f.TxtFirma.Text)
            Assert.Equal({"Motor Sud SA", "Agro Nord SRL", "Fructa Vest SRL"}, Firms(f))
        End Using
    End Sub

    <Fact>
    Sub Detail_ShowsTheCurrentCompanyAndFollowsTheNavigator()
        Sample()
        Using f = Open()
            ' The window opens on the top row, Motor Sud, and writes its page to cifile.htm in the
            ' temp folder. ToolStripButton12 moves the navigator to the next row, Agro Nord.
            Assert.Contains(">Motor Sud SA<", Page())
            f.ToolStripButton12.PerformClick()
            Dim s = Page()
            Assert.Contains(">Agro Nord SRL<", s)
            ' Agro Nord's Import link gives Cereale and Italia, and its Export link gives Fructe
            ' and Germania. Subsection names appear in lower case, and county 12 appears as Cluj.
            Assert.Contains("rowspan='2'>IMPORT</td>          <td width='150' rowspan='1'>SUBSECTIUNI</td>          <td>cereale</td>", s)
            Assert.Contains("<td>TARI</td>          <td>Italia          </td>", s)
            Assert.Contains("<td>fructe</td>", s)
            Assert.Contains("<td>Germania          </td>", s)
            Assert.Contains("Judet: Cluj ", s)
        End Using
    End Sub

    <Fact>
    Sub TypedLetter_MovesToTheFirstCompanyWhoseNameStartsWithIt()
        Sample()
        Using f = Open()
            ' OnKeyPress is protected, so it is called through reflection to feed the grid the
            ' letter f. The grid then moves to row 2, the third company by ca.
            GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.dg, {New KeyPressEventArgs("f"c)})
            Assert.Equal(2, f.BindingSource1.Position)
            Assert.Equal("Fructa Vest SRL", f.dg.CurrentRow.Cells(2).Value)
        End Using
    End Sub

    <Fact>
    Sub Top10_TabIsThereAndSelectingItReachesTheHandlerWithThePdf()
        Sample()
        Using f = Open()
            Assert.Contains(f.TabPage2, f.TabControl1.TabPages.Cast(Of TabPage))
            Dim selected = -1
            ' The handler records the index seen when the tab changes, so this checks that
            ' selecting TabPage2 raised SelectedIndexChanged with index 1.
            AddHandler f.TabControl1.SelectedIndexChanged, Sub() selected = f.TabControl1.SelectedIndex
            f.TabControl1.SelectedTab = f.TabPage2
            Assert.Equal(1, selected)
            Assert.True(IO.File.Exists(p.str & "Files\top_10_exp.pdf"))
        End Using
    End Sub

    <Fact>
    Sub SelectAll_ChecksEveryCompanyAndDeselectAllClearsThem()
        Sample()
        Using f = Open()
            ' In ToolStripComboBox1, entry 0 sets the check cell (column 1) of every row and entry
            ' 1 clears it.
            f.ToolStripComboBox1.SelectedIndex = 0
            Assert.All(f.dg.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.True(CBool(r.Cells(1).Value)))
            f.ToolStripComboBox1.SelectedIndex = 1
            Assert.All(f.dg.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.False(CBool(r.Cells(1).Value)))
        End Using
    End Sub

    <Fact>
    Sub Export_WritesTheCheckedCompaniesToXlsx()
        Sample()
        Dim file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".xlsx")
        Using f = Open()
            ' Rows 0 and 2 are Motor Sud and Fructa Vest, the only two checked rows.
            f.dg(1, 0).Value = True
            f.dg(1, 2).Value = True
            ' A search while the export runs changes neither the rows exported nor the file.
            AddHandler f.ii.TextChanged, Sub()
                                             If f.ii.Text <> "1" Then Return
                                             f.TxtFirma.Text = "agro"
                                             f.BtnCauta.PerformClick()
                                         End Sub
            ' The first Answer gives the file box the temp path. The second Answer waits for the
            ' closing message.
            Answer(file, Sub() f.ToolStripButton17.PerformClick())
            Assert.Equal("Export reusit", Answer("OK"))
            ' The grid shows only the company from the search run mid-export, yet the sheet still
            ' holds the two rows checked before it began.
            Assert.Equal({"Agro Nord SRL"}, Firms(f))
            Using wb As New XLWorkbook(file)
                Dim ws = wb.Worksheet("1")
                Assert.Equal("Nume Firma", ws.Cell(1, 1).GetString())
                Assert.Equal("Administratori", ws.Cell(1, 13).GetString())
                Assert.Equal("Motor Sud SA", ws.Cell(2, 1).GetString())
                Assert.Equal("Masini si aparate", ws.Cell(2, 6).GetString().Trim())
                Assert.Equal("Franta", ws.Cell(2, 7).GetString().Trim())
                Assert.Equal("Fructa Vest SRL", ws.Cell(3, 1).GetString())
                ' An empty row 4 shows that the sheet holds exactly the two checked companies
                ' under the header row.
                Assert.True(ws.Cell(4, 1).IsEmpty())
            End Using
        End Using
    End Sub

    <Fact>
    Sub Export_WarnsWhenNoCompanyIsChecked()
        Sample()
        Using f = Open()
            Dim said = Answer("OK", Sub() f.ToolStripButton17.PerformClick())
            Assert.StartsWith("Atentie! Pentru a realiza exportul trebuie sa selectati cel putin o firma", said)
            ' With nothing checked, the export stops at the warning and never shows the stop
            ' button.
            Assert.False(f.stope.Visible)
        End Using
    End Sub

    <Fact>
    Sub StopExport_EndsTheExportBeforeAllRowsAreWritten()
        Sample()
        Dim file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".xlsx")
        Using f = Open()
            f.ToolStripComboBox1.SelectedIndex = 0
            ' When the counter ii first reads "1", the stop button is clicked, so the export halts
            ' after one of the three rows.
            AddHandler f.ii.TextChanged, Sub() If f.ii.Text = "1" Then f.stope.PerformButtonClick()
            Answer(file, Sub() f.ToolStripButton17.PerformClick())
            ' The export's Catch first shows the abort, then its Finally reports the stop.
            Dim said = Answer("OK", boxes:=2)
            Assert.StartsWith("System.Threading.ThreadAbortException", said)
            Assert.EndsWith(vbLf & "Export oprit", said)
            ' ii stays at "1" of the three rows counted in it, the grid is enabled again and no
            ' file is written.
            Assert.Equal("1", f.ii.Text)
            Assert.Equal("3", f.it.Text)
            Assert.True(f.dg.Enabled)
            Assert.False(IO.File.Exists(file))
        End Using
    End Sub

    <Fact>
    Sub Print_AsksForConfirmationThenPrintsTheDetailBrowser()
        Sample()
        Using f = Open()
            ' Mono's WebBrowser has no engine and throws NotImplementedException from Print.
            Dim said = Answer("Yes", Sub() Assert.Throws(Of NotImplementedException)(Sub() f.ToolStripButton14.PerformClick()))
            ' Answering "Yes" confirms the print, and the box's message is the confirmation
            ' question.
            Assert.Equal("Confirmati printarea?", said)
        End Using
    End Sub

    <Fact>
    Sub Close_DeletesTheTemporaryPage()
        Sample()
        ' This test closes the window with Close instead of a Using block, because only Close
        ' raises FormClosed, and FormClosed deletes the page.
        Dim f = Open()
        Dim page = Path.Combine(Path.GetTempPath(), "cifile.htm")
        Assert.True(IO.File.Exists(page))
        f.Close()
        Assert.False(IO.File.Exists(page))
    End Sub
End Class
