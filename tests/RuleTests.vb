Imports System.IO
Imports ClosedXML.Excel

''' <summary>The rules of the detail page and of the export, through the real window.</summary>
Public Class RuleTests

    ''' <summary>Opens the window and returns the detail page of each of the first count rows.</summary>
    Private Function Pages(count As Integer) As String()
        ' Each change of BindingSource1.Position rewrites cifile.htm for that row, so reading the
        ' file right after the change gets the row's own page.
        Dim all As New List(Of String)
        Using f = Open()
            For i = 0 To count - 1
                f.BindingSource1.Position = i
                all.Add(Page())
            Next
        End Using
        Return all.ToArray()
    End Function

    <Fact>
    Sub DetailPage_LabelsAddressPartsAndLeavesOutWhatTheNextCompanyLacks()
        Reset()
        ' Company 1 fills every address column. Company 2 holds "0" for sector and cod_fiscal and
        ' "/0/0/0" for nr_reg, which the page treats as missing.
        AddCompany(1, "Plina", 2, ", JUDE, localitate, sector, strada, nr, bloc, scara, etaj, ap, cod_postal, nr_reg, cod_fiscal",
                   {40, "Bucuresti", "3", "Bd. Unirii", "7", "A1", "2", "4", "15", "030001", "J40/1/2001", "123"})
        AddCompany(2, "Goala", 1, ", sector, strada, nr_reg, cod_fiscal", {"0", "Str. Mica", "/0/0/0", "0"})
        Dim p = Pages(2)
        Assert.Contains("<td>Judet: Bucuresti  Localitate: Bucuresti  Sector: 3,  Bd. Unirii Nr: 7 Bl: A1 Sc: 2 Et: 4 Ap: 15 Cod Postal: 030001 </td>", p(0))
        Assert.Contains("<td>J40/1/2001</td>", p(0))
        Assert.Contains("<td>123</td>", p(0))
        ' Because company 2 has no nr and its sector is "0", its address leaves out both the
        ' "Sector" and "Nr:" labels. Its nr_reg and cod_fiscal cells stay empty.
        Assert.Contains("<td>   Str. Mica ", p(1))
        Assert.DoesNotContain("Sector", p(1))
        Assert.DoesNotContain("Nr:", p(1))
        Assert.Contains("<td class='left'>Nr. inregistrare</td>          <td></td>", p(1))
        Assert.Contains("<td class='left'>Cod fiscal</td>          <td></td>", p(1))
    End Sub

    <Fact>
    Sub DetailPage_TreatsZeroPhoneAsMissingAndJoinsTwoWithSemicolon()
        Reset()
        ' A tel1 of "0" is dropped, so only 0722 shows. Both faxes are present and are joined with
        ' "; ".
        AddCompany(1, "Firma", 1, ", tel1, tel2, fax1, fax2", {"0", "0722", "021", "022"})
        Dim p = Pages(1)(0)
        Assert.Contains("<td class='left'>Telefon</td>          <td>0722</td>", p)
        Assert.Contains("<td class='left'>Fax</td>          <td>021; 022</td>", p)
    End Sub

    <Fact>
    Sub DetailPage_SplitsEmailsAndSitesOnSemicolonIntoLinks()
        Reset()
        AddCompany(1, "Firma", 1, ", email, web", {"a@x.ro; ;b@y.ro", "www.x.ro"})
        Dim p = Pages(1)(0)
        Assert.Contains("<td><a href='mailto:a@x.ro' target='_blank'>a@x.ro</a>; <a href='mailto:b@y.ro' target='_blank'>b@y.ro</a></td>", p)
        Assert.Contains("<td><a href='http://www.x.ro' target='_blank'>www.x.ro</a></td>", p)
    End Sub

    <Fact>
    Sub Export_BuildsAddressPhonesEmailsAndAdministratorsByItsOwnRules()
        Reset()
        ' The export follows other rules than the page. A "0" phone is kept, the ":" between
        ' emails becomes ";", and "<br />" between administrators becomes a line break.
        AddCompany(1, "Prima", 2, ", JUDE, localitate, strada, nr, cod_postal, tel1, tel2, email, administratori",
                   {12, "L", "S", "3", "12345", "0", "0722", "a@x.ro:b@y.ro", "Ion<br />Ana"})
        AddCompany(2, "Doua", 1, ", JUDE, localitate, strada, nr, bloc, scara, etaj, ap, cod_postal, tel1",
                   {12, "Turda", "Str", "1", "B", "C", "2", "9", "400001", "0264"})
        Dim file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".xlsx")
        Using f = Open()
            f.ToolStripComboBox1.SelectedIndex = 0
            Answer(file, Sub() f.ToolStripButton17.PerformClick())
            Answer("OK")
        End Using
        Using wb As New XLWorkbook(file)
            Dim ws = wb.Worksheet("1")
            ' The address is built as street, "Nr.", then locality and county name. Company 1's
            ' postal code 12345 does not appear, while company 2's 400001 ends its address after
            ' Bl., Sc., Et. and Ap.
            Assert.Equal("S  Nr. 3, L, Cluj", ws.Cell(2, 8).GetString())
            Assert.Equal("0; 0722", ws.Cell(2, 9).GetString())
            Assert.Equal("a@x.ro;b@y.ro", ws.Cell(2, 11).GetString())
            Assert.Equal({"Ion", "Ana"}, ws.Cell(2, 13).GetString().Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries))
            Assert.Equal("Str  Nr. 1 Bl. B Sc. C Et. 2 Ap. 9, Turda, Cluj, 400001", ws.Cell(3, 8).GetString())
            Assert.Equal("0264", ws.Cell(3, 9).GetString())
        End Using
    End Sub
End Class
