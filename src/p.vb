Imports System.Data.OleDb

''' <summary>
''' The program's folder and its connection to the catalog database in Files.
''' </summary>
Module p
    Public str As String
    Public con As OleDbConnection

    ''' <summary>
    ''' Sets str to the program's own folder, ending with a separator, so that str &amp; "Files\..."
    ''' names the files shipped beside the exe.
    ''' </summary>
    Sub AflaFis()
        str = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(IO.Path.DirectorySeparatorChar) & IO.Path.DirectorySeparatorChar
    End Sub

    Sub oc()
        con = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & str & "Files\catalog.db")
        con.Open()
    End Sub

    Sub cc()
        con.Close()
    End Sub
End Module
