Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite

''' <summary>
''' Writes the tests' catalog rows into the database that the program opens, opens the program's
''' window, and answers its modal boxes as a user would.
''' </summary>
Module Catalog
    ReadOnly Db As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Files", "catalog.db")

    ''' <summary>Runs one statement, binding values to its ? placeholders in order.</summary>
    Sub Exec(sql As String, ParamArray values() As Object)
        Using con As New SqliteConnection("Data Source=" & Db)
            con.Open()
            Using cmd As New SqliteCommand(sql, con)
                For Each v In values
                    cmd.Parameters.Add(New SqliteParameter With {.Value = v})
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Empties the catalog, then writes the counties, countries and sections the tests use.</summary>
    Sub Reset()
        ' The last window's connection stays open: disposing a window raises no FormClosed.
        If p.con IsNot Nothing Then p.cc()
        For Each t In {"company_subsect", "company_country", "company", "subsect", "sect", "country", "county"}
            Exec("DELETE FROM " & t)
        Next
        Exec("INSERT INTO county VALUES (12, 'Cluj'), (40, 'Bucuresti')")
        Exec("INSERT INTO country VALUES (1, 'Germania'), (2, 'Italia'), (3, 'Franta')")
        Exec("INSERT INTO sect VALUES (1, 'Produse vegetale'), (2, 'Masini si aparate')")
        Exec("INSERT INTO subsect VALUES (1, 1, 'Cereale'), (2, 1, 'Fructe'), (3, 2, 'Motoare')")
    End Sub

    ''' <summary>Writes one company, with id and codi both codi, and the given further columns.</summary>
    Sub AddCompany(codi As Integer, firma As String, ca As Double, Optional columns As String = "", Optional values() As Object = Nothing)
        Dim all As New List(Of Object) From {codi, codi, firma, ca}
        If values IsNot Nothing Then all.AddRange(values)
        Exec("INSERT INTO company (id, codi, firma, ca" & columns & ") VALUES (?, ?, ?, ?" & String.Concat(Enumerable.Repeat(", ?", all.Count - 4)) & ")", all.ToArray())
    End Sub

    ''' <summary>Links a company to a subsection and to a country in one category (1 Import, 2 Export).</summary>
    Sub Link(codi As Integer, subsect As Integer, country As Integer, cat As Integer)
        Exec("INSERT INTO company_subsect VALUES (?, ?, ?)", codi, subsect, cat)
        Exec("INSERT INTO company_country VALUES (?, ?, ?)", codi, country, cat)
    End Sub

    ''' <summary>Three companies, as in the README's example.</summary>
    Sub Sample()
        Reset()
        AddCompany(1001, "Agro Nord SRL", 5200000, ", JUDE", {12})
        AddCompany(1002, "Motor Sud SA", 9100000, ", JUDE", {40})
        AddCompany(1003, "Fructa Vest SRL", 800000, ", JUDE", {12})
        Link(1001, 2, 1, 2)
        Link(1001, 1, 2, 1)
        Link(1002, 3, 3, 2)
        Link(1003, 2, 1, 2)
    End Sub

    ''' <summary>What a list shows, top to bottom.</summary>
    Function Names(c As ComboBox) As String()
        Return c.Items.Cast(Of Object).Select(Function(x) c.GetItemText(x)).ToArray()
    End Function

    Sub Pick(c As ComboBox, text As String)
        c.SelectedIndex = Array.IndexOf(Names(c), text)
    End Sub

    ''' <summary>The company names in the grid, top to bottom.</summary>
    Function Firms(f As ParentRo) As String()
        Return f.dg.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(2).Value.ToString()).ToArray()
    End Function

    Function Open() As ParentRo
        Dim f As New ParentRo()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>The page that UmpleLista last wrote.</summary>
    Function Page() As String
        Return File.ReadAllText(Path.Combine(Path.GetTempPath(), "cifile.htm"), Text.Encoding.Unicode)
    End Function

    Private Sub Respond(box As Form, answer As String)
        Dim all = Controls(box)
        Dim name = all.OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
        If name IsNot Nothing Then
            name.Text = answer
            answer = "Save"
        End If
        all.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = answer).PerformClick()
    End Sub

    Private Function Controls(c As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each child As Control In c.Controls
            all.Add(child)
            all.AddRange(Controls(child))
        Next
        Return all
    End Function

    ''' <summary>
    ''' Runs act, if any, then waits for the next boxes other than the main window, answers them and
    ''' returns their messages, one a line. A file box gets reply as its file name; a message box
    ''' has the button that reads reply clicked. The answers come from a timer of this thread, which
    ''' ticks inside each box's modal loop, so a box that opens inside another's is answered too.
    ''' </summary>
    Function Answer(reply As String, Optional act As Action = Nothing, Optional boxes As Integer = 1) As String
        Dim said As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim box = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(b) Not TypeOf b Is ParentRo AndAlso b.Visible)
                               If box Is Nothing Then Return
                               said.Add(If(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(box), box.Text))
                               Respond(box, reply)
                           End Sub
        t.Start()
        act?.Invoke()
        Dim until = DateTime.Now.AddSeconds(20)
        While said.Count < boxes
            If DateTime.Now > until Then t.Stop() : Throw New TimeoutException("no box to answer with " & reply)
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        t.Stop()
        Return String.Join(vbLf, said)
    End Function
End Module
