' Runs a company search form. Cascading category, section and subsection lists, plus country and
' county lists, feed a filter that BtnCauta turns into SQL text, and UmpleFirme binds the result
' to dg through dv and BindingSource1. Each change of the current row calls UmpleLista, which
' reads the company's details and its import and export lists through stored procedures and shows
' them as generated HTML in wb2. Checked rows can be exported to an Excel workbook by
' umpleraportxls on a background thread, which goes back to the form's thread for each step that
' touches controls or the connection. Much of the state lives in form fields that these methods
' overwrite in turn, so the detail page and the export share the same v* fields.
Imports System.Data.OleDb
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.ComponentModel
Imports ClosedXML.Excel
Imports System.IO

''' <summary>
''' ComVisibleAttribute(True) makes this form class visible to COM clients.
''' </summary>
<System.Runtime.InteropServices.ComVisibleAttribute(True)> _
Public Class ParentRo
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Command used by UmpleFirme and UmpleLista; each call replaces it with a new command.
    ''' </summary>
    Private com As OleDbCommand
    ''' <summary>
    ''' Adapter and data set for UmpleFirme, disposed and set to Nothing in its Finally block after
    ''' every load.
    ''' </summary>
    Private da As OleDbDataAdapter
    Private ds As DataSet
    Private dt As DataTable
    Private dr As OleDbDataReader
    ''' <summary>
    ''' Reader for DetaliiSp in UmpleLista; umpleraportxls declares its own local drc and does not
    ''' touch this one.
    ''' </summary>
    Private drc As OleDbDataReader
    Private drsc As OleDb.OleDbDataReader
    Private drssc As OleDb.OleDbDataReader
    Private drsssc As OleDb.OleDbDataReader
    Private drssssc As OleDb.OleDbDataReader
    Private drreclame As OleDbDataReader
    Private drtari As OleDbDataReader
    Private dtr As DataTableReader
    Private s As String
    ''' <summary>
    ''' View over the table that UmpleFirme fills. BindingSource1 wraps it, so a position in dv is
    ''' also a position in BindingSource1, and dg_KeyPress relies on that.
    ''' </summary>
    Public dv As DataView
    ''' <summary>
    ''' False makes UmpleFirme load every company through IncarcaFirmeSp; True makes it run the SQL
    ''' text in strTop. BtnCauta sets it to True and Button2 sets it back to False.
    ''' </summary>
    Public flc As Boolean = False
    ''' <summary>
    ''' Display strings for one company. UmpleLista and umpleraportxls both overwrite them from the
    ''' same DetaliiSp columns but format them differently, so they only hold the last company
    ''' either method processed.
    ''' </summary>
    Private vReclame As String
    Private vReclameGif As String
    Private vNumeFirma As String
    Private vFoJu As String
    Private vNrReg As String
    Private vCodFiscal As String
    Private vSectImport As String
    Private vTariImport As String
    Private vSectExport As String
    Private vTariExport As String
    Private vAnInf As String
    Private vNrMem As String
    Private vNrAng As String
    Private vPTelefon As String
    Private vTelefon As String
    Private vPFax As String
    Private vFax As String
    Private vEmailF As String
    Private vWebF As String
    Private vnbanca As String
    Private vcaract As String
    Private vecaract As String
    Private vdenjud As String
    Private vtaridenumire As String
    Private vdencapr As String
    Private vdensec As String
    Private vdenlc As String
    Private vdenlc1 As String
    Private vsursa As String
    Private vdatabdf As String
    Private vdataactf As String
    Private vcodopf As String
    Private vcodopmf As String
    Private vAdresa As String
    Private vproregtipadresa As String
    Private vproregnumetara As String
    Private vJudet As String
    Private vLocal As String
    Private vStr As String
    Private vNr As String
    Private vBl As String
    Private vSc As String
    Private vEt As String
    Private vAp As String
    Private vCodp As String
    Private vCasp As String
    Private vPtelA As String
    Private vTelA As String
    Private vPfaxA As String
    Private vFaxA As String
    Private vEmailA As String
    Private vWebA As String
    Private vContact As String
    Private vNume As String
    Private vFunctia As String
    Private vTelC As String
    Private vTelmC As String
    Private vEmailC As String
    Private vActivitati As String
    Private vCodCaen As String
    Private vActivitateCaen As String
    Private vProduse As String
    Private vCodProdus As String
    Private vDenumireProdus As String
    Private vTipProdus As String
    Private vTara As String
    Private vai As String
    Private vca As String
    Private vcs As String
    Private vprb As String
    Private vdatef As String
    Private vtop As String
    Private vctop As String
    Private vcaAc As String
    Private vcsAc As String
    Private vprbAc As String
    Private vdatefAc As String
    Private vtopAc As String
    Private vctopAc As String

    ''' <summary>
    ''' Path of the temporary HTML page written by UmpleLista; umpleraportxls declares a local sFile
    ''' that hides this field.
    ''' </summary>
    Private sFile As String
    Public vckbii As Boolean = True
    Public vckbc As Boolean = True
    Public vckbadr As Boolean = True
    Public vckba As Boolean = True
    Public vckbp As Boolean = True
    Public vckbdf As Boolean = True
    Public vckbpt As Boolean = True
    Public vckbs As Boolean = True
    Private id As String
    Private vcodcam As String
    Private vcodfir As String
    Private vnumec As String
    ''' <summary>
    ''' Direction flags read by CurrentCUI: navboolf picks the row after the current one, navboolp
    ''' the row before, and neither set picks the current cell's row.
    ''' </summary>
    Private navboolf As Boolean = False
    Private navboolp As Boolean = False
    Private i As Integer
    ''' <summary>
    ''' Row that CurrentCUI read last; it is invalidated on the next call so that row repaints.
    ''' </summary>
    Dim oldRowIndex As Int32
    Public cuvl As New ArrayList
    Dim contor As Int32 = 0
    Dim re As Regex
    Private objSaveFileDialog As SaveFileDialog
    ''' <summary>
    ''' Thread running umpleraportxls. ToolStripButton17_Click creates it, stope_ButtonClick aborts
    ''' it, and the export's completed branch clears it.
    ''' </summary>
    Dim MyThreadExport As System.Threading.Thread
    ''' <summary>
    ''' Destination .xlsx path from the save dialog. It is written before the export thread starts
    ''' and read by that thread.
    ''' </summary>
    Dim vexp As String
    Dim cale As String
    Dim nt As String
    Dim scols As String
    Dim srows As String
    Private vNumeFirmaAc As String
    Private vFoJuAc As String
    Private vNrRegAc As String
    Private vCodFiscalAc As String
    Private vAnInfAc As String
    Private vNrMemAc As String
    Private vNrAngAc As String
    Private vPTelefonAc As String
    Private vTelefonAc As String
    Private vPFaxAc As String
    Private vFaxAc As String
    Private vEmailFAc As String
    Private vWebFAc As String
    Private vnbancaAc As String
    Private vcaractAc As String
    Private vecaractAc As String
    Private vdenjudAc As String
    Private vtaridenumireAc As String
    Private vdencaprAc As String
    Private vdensecAc As String
    Private vdenlcAc As String
    Private vdenlc1Ac As String
    Private vsursaAc As String
    Private vdatabdfAc As String
    Private vdataactfAc As String
    Private vcodopfAc As String
    Private vcodopmfAc As String
    Private vAdresaAc As String
    Private vproregtipadresaAc As String
    Private vproregnumetaraAc As String
    Private vJudetAc As String
    Private vAdresaTAc As String
    Private vLocalAc As String
    Private vStrAc As String
    Private vNrAc As String
    Private vBlAc As String
    Private vScAc As String
    Private vEtAc As String
    Private vApAc As String
    Private vCodpAc As String
    Private vCaspAc As String
    Private vPTAAc As String
    Private vPtelAAc As String
    Private vTelAAc As String
    Private vPFAAc As String
    Private vPfaxAAc As String
    Private vFaxAAc As String
    Private vEmailAAc As String
    Private vWebAAc As String
    Private vContactAc As String
    Private vNumeAc As String
    Private vFunctiaAc As String
    Private vTelCAc As String
    Private vTelmCAc As String
    Private vEmailCAc As String
    Private vActivitatiAc As String
    Private vCodCaenAc As String
    Private vActivitateCaenAc As String
    Private vActivitateCaenCodAc As String
    Private vActivitateCaenDescAc As String
    Private vProduseAc As String
    Private vProduseHSCodAc As String
    Private vProduseHSDescAc As String
    Private vProduseHSAc As String
    Private vCodProdusAc As String
    Private vDenumireProdusAc As String
    Private vTipProdusAc As String
    Private vTaraAc As String
    Private vdosAc As String
    Private vaiAc As String
    Private sscript As String
    Private tempTable As Object
    Private gcp As String
    Private gpt As String
    Private vtari As String
    ''' <summary>
    ''' Command, adapter and data set shared by the Umple* list loaders; each loader creates new
    ''' ones and disposes them in its Finally block.
    ''' </summary>
    Private DomCmd As OleDbCommand
    Private DomDa As OleDbDataAdapter
    Private DomDs As DataSet
    Private PozCmd As OleDbCommand
    Private PozDr As OleDbDataReader
    ''' <summary>
    ''' SQL text built by BtnCauta and run by UmpleFirme while flc is True.
    ''' </summary>
    Private strTop As String
    ''' <summary>
    ''' LIKE pattern for the company name, bound to the ? in strTop. It stays Nothing when the name
    ''' box is empty, and then no parameter is added.
    ''' </summary>
    Private vFirmaParam As String
    ''' <summary>
    ''' True once FilterExp holds a condition, so BtnCauta starts each later condition with " AND ".
    ''' </summary>
    Private ind As Boolean = False
    ''' <summary>
    ''' WHERE conditions gathered by BtnCauta, without the WHERE keyword itself.
    ''' </summary>
    Private FilterExp As String
    Private vpt As String
    Private vp1 As String
    Private vp2 As String
    Private vp3 As String
    Private vp4 As String
    Private vp5 As String
    Private vp6 As String
    Private vp7 As String
    Private vindc As String
    Private vindmem As String
    Private vindprod As String
    Private vdom As String
    Private vgr As String
    Private vtipi As String
    Private vpoz As String
    Private vsector As String
    ''' <summary>
    ''' Raw phone and fax parts before they are joined into vTelA and vFaxA.
    ''' </summary>
    Private vtel1 As String
    Private vtel2 As String
    Private vfax1 As String
    Private vfax2 As String
    Private vCont As String
    Private vAdmin As String
    Private vptf As String
    Private vp1f As String
    Private vp2f As String
    Private vp3f As String
    Private vp4f As String
    Private vp5f As String
    Private vp6f As String
    Private vp7f As String
    Private vindcf As String
    Private vindmemf As String
    Private vindprodf As String
    Private vobs As String
    Private drvGr As System.Data.DataRowView
    ''' <summary>
    ''' The PDF is navigated again each time the tab at index 1 is selected, so leaving and
    ''' returning to the tab reloads it.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex = 1 Then
            WbTop10.Navigate(p.str & "Files\top_10_exp.pdf")
        End If
    End Sub
    ''' <summary>
    ''' Converts a database value to text: DBNull gives an empty string, and any other value gives
    ''' its ToString. Example: a null postal code becomes "" and 123 becomes "123".
    ''' </summary>
    Function NullHelper(ByVal obj As Object) As String
        If IsDBNull(obj) Then
            Return String.Empty
        Else
            Return obj.ToString
        End If
    End Function
    Private Sub ParentRo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Panel1 stays hidden while the lists and the grid load, and it is shown again after the
        ' window is maximized.
        Panel1.Visible = False
        p.AflaFis()
        exp.Text = ""
        din.Text = ""
        ii.Text = ""
        it.Text = ""
        ' Index 1 is the uncheck-all choice in ToolStripComboBox1_SelectedIndexChanged, which sets
        ' the default state of the select box.
        ToolStripComboBox1.SelectedIndex = 1
        p.oc()
        Dim s As String = p.str & "Files\Banner\index.html"
        wbAdvert.Navigate(s)
        navboolf = False
        navboolp = False
        ' The lists load in this order because UmpleSect reads CboCat.SelectedValue and
        ' UmpleSubsect reads CboSect.SelectedValue. Binding and selecting inside UmpleCat and
        ' UmpleSect can also raise the SelectedIndexChanged handlers, which reload the dependent
        ' list.
        UmpleCat()
        UmpleSect()
        UmpleSubsect()
        UmpleTara()
        UmpleJud()
        UmpleFirme()
        ' Index 0 of CboFirma makes BtnCauta match names by prefix (text + "%"). Any other index
        ' matches anywhere in the name ("%" + text + "%").
        CboFirma.SelectedIndex = 0
        Me.WindowState = FormWindowState.Maximized
        Panel1.Visible = True
    End Sub
    ''' <summary>
    ''' Calls p.cc, removes the temporary detail page that UmpleLista writes, and ends the whole
    ''' application rather than only this form.
    ''' </summary>
    Private Sub ParentRo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        p.cc()
        Dim sempty As String = System.IO.Path.GetTempPath + "\cifile.htm"
        If System.IO.File.Exists(sempty) Then
            System.IO.File.Delete(sempty)
        End If
        Application.Exit()
    End Sub
    ''' <summary>
    ''' Shows the export counters and the stop button. The progress bar itself is made visible by
    ''' ToolStripButton17_Click before the thread starts.
    ''' </summary>
    Private Sub arata()
        exp.Visible = True
        din.Visible = True
        ii.Visible = True
        it.Visible = True
        stope.Visible = True
    End Sub
    ''' <summary>
    ''' Hides the progress bar, counters and stop button and sets their widths to 0 so the status
    ''' strip gives back their space. It is called when an export finishes or is stopped.
    ''' </summary>
    Private Sub narata()
        ToolStripProgressBar1.Visible = False
        exp.Visible = False
        din.Visible = False
        ii.Visible = False
        it.Visible = False
        stope.Visible = False
        exp.Width = 0
        din.Width = 0
        ii.Width = 0
        it.Width = 0
        stope.Width = 0
    End Sub
    ''' <summary>
    ''' Loads the company list into dg. Column 0 is the code CurrentCUI reads and column 1 is the
    ''' check box column that the export and the select-all choice use.
    ''' </summary>
    Sub UmpleFirme()
        Try
            ' Forces a garbage collection before the previous data set is replaced.
            GC.Collect()
            ' With flc False (on load and after Button2 resets), the full list comes from
            ' IncarcaFirmeSp. With flc True, it runs the text that BtnCauta left in strTop.
            If (flc = False) Then
                com = New OleDbCommand("IncarcaFirmeSp", p.con)
                com.CommandType = CommandType.StoredProcedure
            Else
                com = New OleDbCommand(strTop, p.con)
                ' OleDb binds parameters by position in SQL text, so this value fills the single ?
                ' that BtnCauta writes for the name filter; the name "@firma" plays no part in the
                ' binding.
                If vFirmaParam IsNot Nothing Then
                    com.Parameters.AddWithValue("@firma", vFirmaParam)
                End If
            End If
            da = New OleDbDataAdapter(com)
            ds = New DataSet()
            da.Fill(ds, "Firme")
            dv = New DataView(ds.Tables("Firme"))
            ' A new BindingSource replaces BindingSource1 on each load, and BindingNavigator2 and
            ' dg are rebound to it. The navigation buttons and dg_KeyPress then work on the latest
            ' list.
            BindingSource1 = New BindingSource(dv, "")
            BindingNavigator2.BindingSource = BindingSource1
            dg.DataSource = BindingSource1
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' The cleanup and the column layout run after both success and failure. For strTop the
            ' SELECT list is codi, sel, nfirma, ca, so column 0 (code) and column 3 (the sort key)
            ' are hidden, column 1 is the narrow check box column, and column 2 shows the name.
            da.Dispose()
            da = Nothing
            com.Dispose()
            com = Nothing
            ds.Dispose()
            ds = Nothing
            dg.Columns(0).Visible = False
            dg.Columns(1).HeaderText = ""
            dg.Columns(1).Width = 30
            dg.Columns(2).HeaderText = "Firma"
            dg.Columns(2).ReadOnly = True
            dg.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            dg.Columns(3).Visible = False
        End Try
    End Sub
    ''' <summary>
    ''' Fills CboCat from UmpleCatSp with "name" shown and "id" as the value.
    ''' </summary>
    Private Sub UmpleCat()
        Try
            DomCmd = New OleDbCommand("UmpleCatSp", p.con)
            DomCmd.CommandType = CommandType.StoredProcedure
            DomDa = New OleDbDataAdapter(DomCmd)
            DomDs = New DataSet
            DomDa.Fill(DomDs)
            ' A first row labelled "Oricare" in column 1 is inserted at index 0, and its id stays
            ' DBNull. BtnCauta treats index 0 of every list as no filter, and UmpleSect passes
            ' that DBNull on as @cat.
            Dim dr_oricare As DataRow = DomDs.Tables(0).NewRow
            dr_oricare(1) = "Oricare"
            DomDs.Tables(0).Rows.InsertAt(dr_oricare, 0)
            CboCat.DataSource = DomDs.Tables(0)
            CboCat.DisplayMember = "name"
            CboCat.ValueMember = "id"
            ' Errors are swallowed here, so a failed load leaves the combo bound as it was before.
            CboCat.SelectedIndex = 0
        Catch ex As Exception
        Finally
            DomDs.Dispose()
            DomDa.Dispose()
            DomCmd.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the sections for the chosen category. CboCat_SelectedIndexChanged calls it, so it
    ''' runs again each time the category changes.
    ''' </summary>
    Private Sub UmpleSect()
        Try
            DomCmd = New OleDbCommand("UmpleSectSp", p.con)
            DomCmd.CommandType = CommandType.StoredProcedure
            DomCmd.Parameters.Add(New OleDb.OleDbParameter("@cat", OleDb.OleDbType.Numeric))
            ' SelectedValue is the category id, or DBNull while "Oricare" is selected. Example:
            ' with a category whose id is 3 selected, UmpleSectSp receives 3 as a Numeric value.
            DomCmd.Parameters("@cat").Value = CboCat.SelectedValue
            DomDa = New OleDbDataAdapter(DomCmd)
            DomDs = New DataSet
            DomDa.Fill(DomDs)
            Dim dr_oricare As DataRow = DomDs.Tables(0).NewRow
            dr_oricare(1) = "Oricare"
            DomDs.Tables(0).Rows.InsertAt(dr_oricare, 0)
            CboSect.DataSource = DomDs.Tables(0)
            CboSect.DisplayMember = "name"
            CboSect.ValueMember = "id"
            CboSect.SelectedIndex = 0
        Catch ex As Exception
        Finally
            DomDs.Dispose()
            DomDa.Dispose()
            DomCmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the subsections for the chosen section. CboSect_SelectedIndexChanged calls it, and
    ''' the category to section to subsection chain follows each change.
    ''' </summary>
    Private Sub UmpleSubsect()
        Try
            DomCmd = New OleDbCommand("UmpleSubsectSp", p.con)
            DomCmd.CommandType = CommandType.StoredProcedure
            DomCmd.Parameters.Add(New OleDb.OleDbParameter("@sect", OleDb.OleDbType.Numeric))
            ' CboSect.SelectedValue is the section id, or DBNull while the inserted "Oricare" row
            ' is selected.
            DomCmd.Parameters("@sect").Value = CboSect.SelectedValue
            DomDa = New OleDbDataAdapter(DomCmd)
            DomDs = New DataSet
            DomDa.Fill(DomDs)
            Dim dr_oricare As DataRow = DomDs.Tables(0).NewRow
            dr_oricare(1) = "Oricare"
            DomDs.Tables(0).Rows.InsertAt(dr_oricare, 0)
            CboSubsect.DataSource = DomDs.Tables(0)
            CboSubsect.DisplayMember = "name"
            CboSubsect.ValueMember = "id"
            CboSubsect.SelectedIndex = 0
        Catch ex As Exception
        Finally
            DomDs.Dispose()
            DomDa.Dispose()
            DomCmd.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Fills CboTara from UmpleTaraSp with the same "Oricare" first row. BtnCauta compares its
    ''' value with cc.country_id.
    ''' </summary>
    Private Sub UmpleTara()
        Try
            DomCmd = New OleDbCommand("UmpleTaraSp", p.con)
            DomCmd.CommandType = CommandType.StoredProcedure
            DomDa = New OleDbDataAdapter(DomCmd)
            DomDs = New DataSet
            DomDa.Fill(DomDs)
            Dim dr_oricare As DataRow = DomDs.Tables(0).NewRow
            dr_oricare(1) = "Oricare"
            DomDs.Tables(0).Rows.InsertAt(dr_oricare, 0)
            CboTara.DataSource = DomDs.Tables(0)
            CboTara.DisplayMember = "name"
            CboTara.ValueMember = "id"
            CboTara.SelectedIndex = 0
        Catch ex As Exception
        Finally
            DomDs.Dispose()
            DomDa.Dispose()
            DomCmd.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Fills CboJud. Unlike the other lists it shows column denjud and returns jude, which BtnCauta
    ''' compares with c.JUDE.
    ''' </summary>
    Private Sub UmpleJud()
        Try
            DomCmd = New OleDbCommand("UmpleJudSp", p.con)
            DomCmd.CommandType = CommandType.StoredProcedure
            DomDa = New OleDbDataAdapter(DomCmd)
            DomDs = New DataSet
            DomDa.Fill(DomDs)
            Dim dr_oricare As DataRow = DomDs.Tables(0).NewRow
            dr_oricare(1) = "Oricare"
            DomDs.Tables(0).Rows.InsertAt(dr_oricare, 0)
            CboJud.DataSource = DomDs.Tables(0)
            CboJud.DisplayMember = "denjud"
            CboJud.ValueMember = "jude"
            CboJud.SelectedIndex = 0
        Catch ex As Exception
        Finally
            DomDs.Dispose()
            DomDa.Dispose()
            DomCmd.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Returns column 0 of each row of SectiuniSp for company cui and kind cat as strings. The
    ''' callers pass 1 for the import side and 2 for the export side. Any error is swallowed, so the
    ''' caller gets the rows read before the error, possibly an empty list.
    ''' </summary>
    Function GetSectiuni(ByVal cui As Integer, ByVal cat As Integer) As List(Of String)
        Dim values As New List(Of String)()

        Dim cmd As OleDb.OleDbCommand = Nothing
        Dim myReader As OleDb.OleDbDataReader = Nothing
        Try
            cmd = New OleDb.OleDbCommand("SectiuniSp", p.con)

            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add(New OleDbParameter("@cui", OleDbType.Integer, 4, "cui"))
            cmd.Parameters("@cui").Value = cui
            cmd.Parameters.Add(New OleDbParameter("@cat", OleDbType.Integer, 4, "cat"))
            cmd.Parameters("@cat").Value = cat
            ' Runs on p.con while the caller may still be inside another command. UmpleLista calls
            ' this before it opens its own DetaliiSp reader, and umpleraportxls calls it before it
            ' opens its reader.
            myReader = cmd.ExecuteReader()

            While myReader.Read()
                values.Add(myReader.Item(0).ToString())
            End While

            ' close reader
            myReader.Close()
        Catch ex As Exception
        Finally
            If myReader IsNot Nothing Then myReader.Close()
            cmd.Dispose()
        End Try

        Return values
    End Function
    ''' <summary>
    ''' Same pattern as GetSectiuni over SubsectiuniSp. UmpleLista uses it for the SUBSECTIUNI rows
    ''' of the detail page, while the export uses GetSectiuni for its section columns.
    ''' </summary>
    Function GetSubsectiuni(ByVal cui As Integer, ByVal cat As Integer) As List(Of String)
        Dim values As New List(Of String)()

        Dim cmd As OleDb.OleDbCommand = Nothing
        Dim myReader As OleDb.OleDbDataReader = Nothing
        Try
            cmd = New OleDb.OleDbCommand("SubsectiuniSp", p.con)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add(New OleDbParameter("@cui", OleDbType.Integer, 4, "cui"))
            cmd.Parameters("@cui").Value = cui
            cmd.Parameters.Add(New OleDbParameter("@cat", OleDbType.Integer, 4, "cat"))
            cmd.Parameters("@cat").Value = cat
            myReader = cmd.ExecuteReader()

            While myReader.Read()
                values.Add(myReader.Item(0).ToString())
            End While

            ' close reader
            myReader.Close()
        Catch ex As Exception
        Finally
            If myReader IsNot Nothing Then myReader.Close()
            cmd.Dispose()
        End Try

        Return values
    End Function
    ''' <summary>
    ''' Same pattern over CountriesSp. Both the detail page and the export use the result as the
    ''' TARI lists for import (cat 1) and export (cat 2).
    ''' </summary>
    Function GetCountries(ByVal cui As Integer, ByVal cat As Integer) As List(Of String)
        Dim values As New List(Of String)()

        Dim cmd As OleDb.OleDbCommand = Nothing
        Dim myReader As OleDb.OleDbDataReader = Nothing
        Try
            cmd = New OleDb.OleDbCommand("CountriesSp", p.con)

            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add(New OleDbParameter("@cui", OleDbType.Integer, 4, "cui"))
            cmd.Parameters("@cui").Value = cui
            cmd.Parameters.Add(New OleDbParameter("@cat", OleDbType.Integer, 4, "cat"))
            cmd.Parameters("@cat").Value = cat
            myReader = cmd.ExecuteReader()

            While myReader.Read()
                values.Add(myReader.Item(0).ToString())
            End While

            ' close reader
            myReader.Close()
        Catch ex As Exception
        Finally
            If myReader IsNot Nothing Then myReader.Close()
            cmd.Dispose()
        End Try

        Return values
    End Function
    ''' <summary>
    ''' Returns column 0 of the target row. With navboolf set, that is the row after the current
    ''' one; with navboolp set, the row before. Example: the current row is 4 and navboolf is True,
    ''' so row 5's code is returned. One of the three branches always returns, so the final Return 0
    ''' is not reached.
    ''' </summary>
    Function CurrentCUI()
        ' The function has no declared type, so it returns Object. UmpleLista converts the cell
        ' value when it assigns it to an Integer.
        If (navboolf = True) Then
            Return dg(0, dg.CurrentRow.Index + 1).Value


        End If
        If (navboolp = True) Then
            Return dg(0, dg.CurrentRow.Index - 1).Value

        End If
        ' Neither flag is set on a row change, on a search or reload, or on the first and last
        ' buttons, so the row of the current cell is read.
        If (navboolf = False And navboolp = False) Then

            ' The row read last time is invalidated so that dg repaints it. Its value is not used
            ' again.
            If Not (oldRowIndex = -1) Then
                dg.InvalidateRow(oldRowIndex)
            End If
            Me.oldRowIndex = dg.CurrentCellAddress.Y

            ' CurrentCellAddress.Y is -1 when there is no current cell, so row 0 is used and the
            ' first company in the list is shown.
            If oldRowIndex = -1 Then
                oldRowIndex = 0
            End If

            Return dg(0, oldRowIndex).Value

        End If


        Return 0

    End Function
    ''' <summary>
    ''' Builds an HTML page for the company that CurrentCUI picks, writes it to cifile.htm in the
    ''' temp folder and shows it in wb2. It runs five queries in turn: subsections and countries for
    ''' both sides through the helper functions, then DetaliiSp for the main fields. Along the way
    ''' it overwrites the shared v* fields.
    ''' </summary>
    Sub UmpleLista()

        Dim inits As System.IO.FileStream = Nothing
        Try
            sFile = System.IO.Path.GetTempPath + "\cifile.htm"
            ' FileMode.Create truncates the page left by the previous company, so only the latest
            ' page exists. ParentRo_FormClosed deletes it.
            inits = New System.IO.FileStream(sFile, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            Dim sw As System.IO.BufferedStream = New System.IO.BufferedStream(inits)
            ' Encoding.Unicode makes the writer emit UTF-16 and start the file with a byte order
            ' mark.
            Dim sws As New System.IO.StreamWriter(sw, Encoding.Unicode)

            Dim cui As Integer = CurrentCUI()
            ' Kind 1 lists feed the IMPORT block of the page and kind 2 lists feed the EXPORT
            ' block.
            Dim is_ As List(Of String) = GetSubsectiuni(cui, 1)
            Dim es_ As List(Of String) = GetSubsectiuni(cui, 2)
            Dim it_ As List(Of String) = GetCountries(cui, 1)
            Dim et_ As List(Of String) = GetCountries(cui, 2)
            com = New OleDbCommand("DetaliiSp", p.con)
            com.CommandType = CommandType.StoredProcedure
            com.Parameters.Add(New OleDb.OleDbParameter("@cui", OleDbType.Integer, 4, "codi"))
            com.Parameters("@cui").Value = cui
            ' Columns read below: 0 name, 14 registration number, 15 fiscal code, 16 county, 17
            ' locality, 18 sector, 19 street, 20 to 24 the Nr, Bl, Sc, Et and Ap parts, 25 postal
            ' code, 26 and 27 phones, 28 and 29 faxes, 30 e-mails, 31 websites, 35 the text shown
            ' under Administratori.
            drc = com.ExecuteReader()

            Dim s As String = ""
            Dim i As Integer
            ' s is not reset for each row. If DetaliiSp returns several rows, each adds a complete
            ' html document to s, and with no rows the file holds only a line break.
            While drc.Read
                s += "<html>"
                s += "<head>"
                s += "<title></title>"
                s += "<style type='text/css'>"
                s += "  body"
                s += "  {"
                s += "      font-family: Arial, Sans-Serif;"
                s += "      background: #FFFFFF;"
                s += "      color: #202020;"
                s += "  }"
                s += "  table, td"
                s += "  {"
                s += "      border: 1px solid #AAAAAA"
                s += "  }"
                s += "  .info_table"
                s += "  {"
                s += "      border-collapse: collapse;"
                s += "      width: 100%;"
                s += "      font-size: 10pt;"
                s += "      background: #FFFFFF;"
                s += "      margin-bottom: 10px;"
                s += "  }"
                s += "  .info_table td"
                s += "  {"
                s += "      padding-left: 3px;"
                s += "      height: 22px;"
                s += "  }"
                s += ".info_table.header"
                s += "  {"
                s += "      color: #FFFFFF;"
                s += "      background: #606060;"
                s += "      height: 28px;"
                s += "      font-size: 11pt;"
                s += "      font-weight: bold;"
                s += "  }"
                s += " .info_table .left"
                s += "  {"
                s += "      width: 150px;"
                s += "      font-weight: bold;"
                s += "  }"
                s += "</style>"
                s += "</head>"
                s += "<body>"

                ' The trimmed company name from column 0 becomes the page heading, above a rule.
                s += "<b><span style='font-size:13pt;font-family:Verdana;color:#000000'>" + drc(0).ToString.Trim + "</span></b>"
                s += "<hr>"
                s += "  <table class='info_table' border='0' cellpadding='0' cellspacing='0'>"
                s += "      <tr>"
                s += "          <td class='header' colspan='3'>Sectiuni Nomenclator Combinat</td>"
                s += "      </tr>"
                ' Worked example: 3 import subsections and 2 import countries give IMPORT a
                ' rowspan of 4 (the 3 subsection rows plus the TARI row) and SUBSECTIUNI a rowspan
                ' of 3. With no countries, IMPORT spans only the 3 subsection rows.
                If (is_.Count > 0) Then
                    s += "      <tr>"
                    s += "          <td class='left' rowspan='" & If(it_.Count > 0, is_.Count + 1, is_.Count) & "'>IMPORT</td>"
                    s += "          <td width='150' rowspan='" & is_.Count & "'>SUBSECTIUNI</td>"
                    s += "          <td>" + is_(0).ToLower + "</td>"
                    s += "      </tr>"
                    ' Each subsection after the first gets a one-cell row that sits under the
                    ' spanning IMPORT and SUBSECTIUNI cells.
                    For i = 1 To is_.Count - 1
                        s += "      <tr><td>" + is_(i).ToLower + "</td></tr>"
                    Next
                Else
                    ' With no subsections, IMPORT still spans 2 rows: this row, which is otherwise
                    ' empty, and the TARI or blank row added next.
                    s += "      <tr>"
                    s += "          <td class='left' rowspan='2'>IMPORT</td>"
                    s += "      </tr>"
                End If
                ' Countries are joined with ", " into one cell. Example: it_ = {A, B, C} gives "A,
                ' B, C".
                If (it_.Count > 0) Then
                    s += "      <tr>"
                    s += "          <td>TARI</td>"
                    s += "          <td>" + it_(0)
                    For i = 1 To it_.Count - 1
                        s += ", " + it_(i)
                    Next
                    s += "          </td>"
                    s += "      </tr>"
                Else
                    ' Two blank cells take the place of the TARI row when the side has no
                    ' countries.
                    s += "      <tr>"
                    s += "          <td>&nbsp;</td><td>&nbsp;</td>"
                    s += "      </tr>"
                End If

                ' The EXPORT block repeats the IMPORT layout with es_ and et_.
                If (es_.Count > 0) Then
                    s += "      <tr>"
                    s += "          <td class='left' rowspan='" & If(et_.Count > 0, es_.Count + 1, es_.Count) & "'>EXPORT</td>"
                    s += "          <td width='150' rowspan='" & es_.Count & "'>SUBSECTIUNI</td>"
                    s += "          <td>" + es_(0).ToLower + "</td>"
                    s += "      </tr>"
                    For i = 1 To es_.Count - 1
                        s += "      <tr><td>" + es_(i).ToLower + "</td></tr>"
                    Next
                Else
                    s += "      <tr>"
                    s += "          <td class='left' rowspan='2'>EXPORT</td>"
                    s += "      </tr>"
                End If
                If (et_.Count > 0) Then
                    s += "      <tr>"
                    s += "          <td>TARI</td>"
                    s += "          <td>" + et_(0)
                    For i = 1 To et_.Count - 1
                        s += ", " + et_(i)
                    Next
                    s += "          </td>"
                    s += "      </tr>"
                Else
                    s += "      <tr>"
                    s += "          <td>&nbsp;</td><td>&nbsp;</td>"
                    s += "      </tr>"
                End If
                s += "  </table>"

                ' A registration number of "/0/0/0" after trimming, or a fiscal code of "0", is
                ' shown as an empty cell.
                vNrReg = drc(14).ToString
                If (vNrReg.Trim = "/0/0/0") Then vNrReg = String.Empty
                vCodFiscal = drc(15).ToString
                If (vCodFiscal.Trim = "0") Then vCodFiscal = String.Empty
                s += "  <table class='info_table' border='0' cellpadding='0' cellspacing='0'>"
                s += "      <tr>"
                s += "          <td class='header' colspan='2'>Informatii legale</td>"
                s += "      </tr>"
                s += "      <tr>"
                s += "          <td class='left'>Nr. inregistrare</td>"
                s += "          <td>" + vNrReg + "</td>"
                s += "      </tr>"
                s += "      <tr>"
                s += "          <td class='left'>Cod fiscal</td>"
                s += "          <td>" + vCodFiscal + "</td>"
                s += "      </tr>"
                s += "  </table>"
                ' Each address part gets its label only when it has text. Empty parts stay empty
                ' strings and add nothing to the address except the separating spaces below.
                vJudet = drc(16).ToString.Trim
                If (vJudet = String.Empty) Then
                    vJudet = String.Empty
                Else
                    vJudet = "Judet: " + vJudet + " "
                End If
                vLocal = drc(17).ToString.Trim
                If (vLocal = String.Empty) Then
                    vLocal = String.Empty
                Else
                    vLocal = "Localitate: " + vLocal + " "
                End If
                vsector = drc(18).ToString.Trim
                ' Sector "0" counts as no sector. Any other value is labelled and followed by ",
                ' ".
                If (vsector = "0") Then
                    vsector = String.Empty
                Else
                    vsector = "Sector: " + vsector + ", "
                End If
                vStr = drc(19).ToString.Trim + " "
                ' Convert.ToString of DBNull gives an empty string, so a null number is skipped
                ' like an empty one.
                If (Not String.IsNullOrEmpty(Convert.ToString(drc(20)))) Then
                    vNr = "Nr: " & drc(20) & " "
                Else
                    vNr = String.Empty
                End If
                vBl = drc(21).ToString.Trim
                If (vBl <> String.Empty) Then
                    vBl = "Bl: " + vBl + " "
                End If
                vSc = drc(22).ToString.Trim
                If (vSc <> String.Empty) Then
                    vSc = "Sc: " + vSc + " "
                End If
                vEt = drc(23).ToString.Trim
                If (vEt <> String.Empty) Then
                    vEt = "Et: " + vEt + " "
                End If
                vAp = drc(24).ToString.Trim
                If (vAp <> String.Empty) Then
                    vAp = "Ap: " + vAp + " "
                End If
                ' NullHelper turns DBNull into an empty string. The "Cod Postal" label is added
                ' only when the value is not empty and, once trimmed, is not "0".
                vCodp = NullHelper(drc(25))
                If (drc(25).ToString = String.Empty) = False And vCodp.Trim <> "0" Then
                    vCodp = "Cod Postal: " + vCodp + " "
                End If


                ' Example: county A, locality B, sector 0, street C and number 5 with nothing else
                ' give "Judet: A  Localitate: B   C Nr: 5 ". The browser collapses the repeated
                ' spaces when it renders the cell.
                vAdresa = vJudet + " " + vLocal + " " + vsector + " " + vStr + vNr + vBl + vSc + vEt + vAp + vCodp
                vtel1 = drc(26).ToString.Trim
                ' A phone of "0" counts as missing. Only the first phone is trimmed before this
                ' check.
                If vtel1 = String.Empty Or vtel1 = "0" Then
                    vtel1 = String.Empty
                End If
                vtel2 = drc(27).ToString
                If vtel2 = String.Empty Or vtel2 = "0" Then
                    vtel2 = String.Empty
                End If
                ' Example: "111" and "222" give "111; 222", while "0" and "222" give "222". When
                ' both are missing, the cell is empty.
                If (vtel1 = String.Empty) Then
                    vTelA = vtel2
                ElseIf (vtel2 = String.Empty) Then
                    vTelA = vtel1
                Else
                    vTelA = vtel1 + "; " + vtel2
                End If

                vfax1 = drc(28).ToString.Trim
                If vfax1 = String.Empty Or vfax1 = "0" Then
                    vfax1 = String.Empty
                End If
                vfax2 = drc(29).ToString.Trim
                If vfax2 = String.Empty Or vfax2 = "0" Then
                    vfax2 = String.Empty
                End If
                ' Faxes follow the same rule as phones, with both parts trimmed and "0" treated as
                ' missing.
                If (vfax1 = String.Empty) Then
                    vFaxA = vfax2
                ElseIf (vfax2 = String.Empty) Then
                    vFaxA = vfax1
                Else
                    vFaxA = vfax1 + "; " + vfax2
                End If
                vEmailA = String.Empty
                ' Several e-mails in column 30 are separated by ";". Each non-empty one becomes a
                ' mailto link, and the links are joined by "; ". Example: "a@x; ;b@y" yields two
                ' links.
                Dim mailstmp As String() = Strings.Split(drc(30).ToString.Trim, ";")
                For Each mail As String In mailstmp
                    mail = mail.Trim()
                    If (mail.Length > 0) Then
                        If (vEmailA.Length > 0) Then vEmailA += "; "
                        vEmailA += "<a href='mailto:" + mail + "' target='_blank'>" + mail + "</a>"
                    End If
                Next

                vWebA = String.Empty
                Dim webtmp As String() = Strings.Split(drc(31).ToString.Trim, ";")
                For Each web_ As String In webtmp
                    web_ = web_.Trim()
                    If (web_.Length > 0) Then
                        If (vWebA.Length > 0) Then
                            vWebA += "; "
                        End If
                        vWebA += "<a href='http://" + web_ + "' target='_blank'>" + web_ + "</a>"
                    End If
                Next

                vCont = drc(34).ToString
                vAdmin = drc(35).ToString

                s += "  <table class='info_table' border='1' cellpadding='0' cellspacing='0'>"
                s += "      <tr>"
                s += "          <td class='header' colspan='2'>Coordonate</td>"
                s += "      </tr>"
                s += "      <tr>"
                s += "          <td class='left' width='220'>Adresa</td>"
                s += "          <td>" + vAdresa + "</td>"
                s += "      </tr>"
                s += "      <tr>"
                s += "          <td class='left'>Telefon</td>"
                s += "          <td>" + vTelA + "</td>"
                s += "      </tr>"
                s += "      <tr>"
                s += "          <td class='left'>Fax</td>"
                s += "          <td>" + vFaxA + "</td>"
                s += "      </tr>"
                s += "      <tr>"
                s += "          <td class='left'>E-mail</td>"
                s += "          <td>" + vEmailA + "</td>"
                s += "      </tr>"
                s += "      <tr>"
                s += "          <td class='left'>Website</td>"
                s += "          <td>" + vWebA + "</td>"
                s += "      </tr>"
                s += "      <tr>"
                s += "          <td class='left'>Administratori</td>"
                s += "          <td>" + vAdmin + "</td>"
                s += "      </tr>"
                s += "  </table>"

                s += "</body>"
                s += "</html>"
            End While
            ' The page is written only after the reader is closed. Closing sws flushes the
            ' buffered stream and closes the file stream under it.
            drc.Close()
            sws.WriteLine(s)
            sws.Close()
            ' Path.GetTempPath already ends with a separator, so this names the same file that was
            ' opened at the start of the method.
            'deschid fisierul creat cu componenta web browser
            wb2.Navigate(System.IO.Path.GetTempPath + "cifile.htm")
        Catch ex As Exception
            ' On failure the reader is closed and the message is shown. wb2 is not navigated, so
            ' it keeps the previous page.
            If drc IsNot Nothing Then drc.Close()
            MessageBox.Show(ex.Message)
        Finally
            ' Closes the file stream when an exception skipped sws.Close. After a normal run it is
            ' already closed.
            If inits IsNot Nothing Then inits.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Export worker that ToolStripButton17_Click starts on MyThreadExport. It collects the codes
    ''' of the checked rows, builds one DataTable row per code from DetaliiSp and the section and
    ''' country helpers, and saves the table with ClosedXML to the path in vexp. Progress goes to
    ''' ToolStripProgressBar1 and to ii (done) and it (total), and the Finally block compares those
    ''' two texts to choose its message.
    ''' </summary>
    Sub umpleraportxls()

        Dim nrTotal As Integer = 0
        Dim nrExportate As Integer = 0
        ' The codes of the checked rows, read once, so that a search or a row change during the
        ' export does not change what is exported.
        Dim coduri As New List(Of Object)
        ' The controls, the connection and the fields that UmpleLista also fills are used only on
        ' the form's thread: each step that touches them runs there through Invoke.
        Me.Invoke(New MethodInvoker(
            Sub()
                ' Resets the progress display. The integer 0 assigned to ii.Text and it.Text is
                ' converted to the text "0".
                ToolStripProgressBar1.Value = 0
                exp.Text = "Exportate"
                din.Text = "din"
                ii.Text = 0
                it.Text = 0
            End Sub))
        Try
            Me.Invoke(New MethodInvoker(
                Sub()
                    ' EndEdit commits a check box the user has just clicked. dg stays disabled
                    ' until the export ends, so the selection cannot change meanwhile.
                    dg.EndEdit()
                    dg.Enabled = False
                    arata()
                    Dim l As Integer
                    For l = 0 To dg.Rows.Count - 1
                        ' Column 1 holds the check box value. Each checked row adds 1 to nrTotal
                        ' and adds its column 0 code to coduri.
                        If (dg(1, l).Value = True) Then
                            nrTotal = nrTotal + 1
                            coduri.Add(dg(0, l).Value)
                        End If

                    Next

                    ToolStripProgressBar1.Minimum = 0
                    ' The bar's maximum is the number of checked rows, and nrExportate counts up
                    ' to it one company at a time.
                    ToolStripProgressBar1.Maximum = nrTotal
                    it.Text = nrTotal
                End Sub))
            ' Local copy of the destination path that ToolStripButton17_Click stored in vexp
            ' before it started the thread.
            Dim sFile As String = vexp
            Dim newtable As New DataTable
            ' When ClosedXML adds the table, TableName "1" becomes the worksheet name and the
            ' column names become the header row.
            newtable.TableName = "1"
            newtable.Columns.Add("Nume Firma")
            newtable.Columns.Add("Nr.Registru")
            newtable.Columns.Add("Cod Fiscal")
            newtable.Columns.Add("Sectiuni Import")
            newtable.Columns.Add("Tari Import")
            newtable.Columns.Add("Sectiuni Export")
            newtable.Columns.Add("Tari Export")
            newtable.Columns.Add("Adresa")
            newtable.Columns.Add("Telefon")
            newtable.Columns.Add("Fax")
            newtable.Columns.Add("E -mail")
            newtable.Columns.Add("Web")
            newtable.Columns.Add("Administratori")
            Dim j As Integer
            ' Each code costs five queries on p.con: DetaliiSp, plus GetSectiuni and GetCountries
            ' for kinds 1 and 2.
            For j = 0 To coduri.Count - 1

                ' nrExportate rises before the Invoke, so the bar shows the company now being
                ' processed.
                nrExportate = nrExportate + 1
                Me.Invoke(New MethodInvoker(
                    Sub()
                        ' The lambda captures j and nrExportate. Invoke waits until the lambda has
                        ' run, so it sees this iteration's values.
                        ToolStripProgressBar1.Value = nrExportate
                        Using com As OleDbCommand = New OleDbCommand("DetaliiSp", p.con)
                            com.CommandType = CommandType.StoredProcedure
                            com.Parameters.Add(New OleDb.OleDbParameter("@id", OleDb.OleDbType.Integer, 4, "codi"))
                            com.Parameters("@id").Value = coduri(j)
                            ' The section columns come from GetSectiuni, while the HTML page lists
                            ' subsections from GetSubsectiuni.
                            Dim sel_is As List(Of String) = GetSectiuni(coduri(j), 1)
                            Dim sel_es As List(Of String) = GetSectiuni(coduri(j), 2)
                            Dim it_ As List(Of String) = GetCountries(coduri(j), 1)
                            Dim et_ As List(Of String) = GetCountries(coduri(j), 2)
                            Using drc As OleDbDataReader = com.ExecuteReader()
                                While drc.Read
                                    vNumeFirma = drc(0).ToString.Trim

                                    vNrReg = drc(14).ToString
                                    vCodFiscal = drc(15).ToString
                                    vSectImport = String.Empty
                                    ' A CRLF follows each list item, so a cell holding sections
                                    ' "A" and "B" contains "A", CRLF, "B", CRLF, including a
                                    ' trailing line break.
                                    For Each s_is As String In sel_is
                                        vSectImport += s_is + vbCrLf
                                    Next
                                    vTariImport = String.Empty
                                    For Each t_is As String In it_
                                        vTariImport += t_is + vbCrLf
                                    Next
                                    vSectExport = String.Empty
                                    For Each s_es As String In sel_es
                                        vSectExport += s_es + vbCrLf
                                    Next
                                    vTariExport = String.Empty
                                    For Each t_es As String In et_
                                        vTariExport += t_es + vbCrLf
                                    Next
                                    vJudet = drc(16).ToString ' judet
                                    vLocal = drc(17).ToString 'oras
                                    vsector = drc(18).ToString 'sector
                                    ' Sector "0" counts as no sector. The sector is then not used
                                    ' in the exported address.
                                    If (vsector.Trim() = "0") Then vsector = String.Empty
                                    vStr = drc(19).ToString
                                    vNr = drc(20).ToString
                                    vBl = drc(21).ToString
                                    vSc = drc(22).ToString
                                    vEt = drc(23).ToString
                                    vAp = drc(24).ToString
                                    vCodp = NullHelper(drc(25))
                                    ' The postal code is kept only when it is exactly 6 characters
                                    ' long and is not "0". Example: "123456" is kept and "1234" is
                                    ' dropped.
                                    If (vCodp.Trim() = "0") Or (vCodp.Length <> 6) Then vCodp = String.Empty
                                    ' Example: street "Str X", number "5", locality "B", county
                                    ' "A" and postal code "123456", with no other parts, give "Str
                                    ' X  Nr. 5, B, A, 123456". The ", " before the county is added
                                    ' even when the county is empty.
                                    vAdresa = (If(String.IsNullOrEmpty(vStr) = False, vStr + " ", "")) + (If(String.IsNullOrEmpty(vNr) = False, " Nr. " + vNr, "")) +
                                        (If(String.IsNullOrEmpty(vBl) = False, " Bl. " + vBl, "")) + (If(String.IsNullOrEmpty(vSc) = False, " Sc. " + vSc, "")) +
                                        (If(String.IsNullOrEmpty(vEt) = False, " Et. " + vEt, "")) + (If(String.IsNullOrEmpty(vAp) = False, " Ap. " + vAp, "")) +
                                        (If(String.IsNullOrEmpty(vLocal) = False, ", " + vLocal, "")) +
                                        ", " + vJudet + (If(String.IsNullOrEmpty(vCodp) = False, ", " + vCodp, ""))
                                    vtel1 = drc(26).ToString
                                    vtel2 = drc(27).ToString

                                    ' Unlike the HTML page, phones and faxes here are not checked
                                    ' for "0". When one side is blank, only the other side is
                                    ' kept.
                                    If (vtel1.Trim() = String.Empty) Then
                                        vTelA = vtel2
                                    ElseIf (vtel2.Trim() = String.Empty) Then
                                        vTelA = vtel1
                                    Else
                                        vTelA = vtel1 + "; " + vtel2
                                    End If
                                    vfax1 = drc(28).ToString
                                    vfax2 = drc(29).ToString
                                    If (vfax1.Trim() = String.Empty) Then
                                        vFaxA = vfax2
                                    ElseIf (vfax2.Trim() = String.Empty) Then
                                        vFaxA = vfax1
                                    Else
                                        vFaxA = vfax1 + "; " + vfax2
                                    End If
                                    vEmailA = String.Empty
                                    ' Here e-mails are split on ":" and joined with ";", with no
                                    ' links and no spaces.
                                    Dim mailstmp As String() = Strings.Split(drc(30).ToString.Trim, ":")
                                    For Each mail As String In mailstmp
                                        mail = mail.Trim()
                                        If (mail.Length > 0) Then
                                            If (vEmailA.Length > 0) Then vEmailA += ";"
                                            vEmailA += mail
                                        End If
                                    Next

                                    vWebA = String.Empty
                                    Dim webtmp As String() = Strings.Split(drc(31).ToString.Trim, ";")
                                    For Each web_ As String In webtmp
                                        web_ = web_.Trim()
                                        If (web_.Length > 0) Then
                                            If (vWebA.Length > 0) Then vWebA += "; "
                                            vWebA += web_
                                        End If
                                    Next

                                    vAdmin = String.Empty
                                    ' Strings.Split treats "<br />" as one whole delimiter, so
                                    ' each administrator separated by that break goes on its own
                                    ' line, joined by CRLF.
                                    Dim admstmp As String() = Strings.Split(drc(35).ToString.Trim, "<br />")
                                    For Each adm As String In admstmp
                                        adm = adm.Trim()
                                        If (adm.Length > 0) Then
                                            If (vAdmin.Length > 0) Then vAdmin += vbCrLf
                                            vAdmin += adm
                                        End If
                                    Next


                                    If drc(20).ToString = String.Empty Then
                                        vNr = String.Empty
                                    End If
                                    If drc(21).ToString = String.Empty Then
                                        vBl = String.Empty
                                    End If
                                    If drc(22).ToString = String.Empty Then
                                        vSc = String.Empty
                                    End If
                                    If drc(23).ToString = String.Empty Then
                                        vEt = String.Empty
                                    End If
                                    If drc(24).ToString = String.Empty Then
                                        vAp = String.Empty
                                    End If


                                End While
                            End Using
                        End Using

                        ' The row takes the field values from the last row the reader returned for
                        ' this code.
                        newtable.Rows.Add(vNumeFirma, vNrReg, vCodFiscal, vSectImport, vTariImport, vSectExport, vTariExport,
                                          vAdresa, vTelA, vFaxA, vEmailA, vWebA, vAdmin)
                        ii.Text = nrExportate
                    End Sub))

            Next
            ' The workbook is built and saved on the worker thread only after every row is
            ' collected. A stopped export never reaches SaveAs and writes no file.
            Dim wb As New XLWorkbook
            wb.Worksheets.Add(newtable)
            wb.SaveAs(sFile)
            ' narata touches controls, so it also goes through Invoke.
            Me.Invoke(New MethodInvoker(AddressOf narata))
        Catch ex As Exception
            Me.Invoke(New MethodInvoker(
                Sub()
                    MessageBox.Show(ex.ToString)
                    dg.Enabled = True
                End Sub))
        Finally
            Me.Invoke(New MethodInvoker(
                Sub()
                    ' Equal texts mean every checked row was processed: an nrExportate of 0 means
                    ' nothing was checked, and anything else means success. Unequal texts mean the
                    ' loop ended early, for example after stope_ButtonClick aborts the thread, and
                    ' the count reached is reported.
                    If Convert.ToInt32(ii.Text) = Convert.ToInt32(it.Text) Then
                        If nrExportate = 0 Then
                            MessageBox.Show("Atentie! Pentru a realiza exportul trebuie sa selectati cel putin o firma ", nrExportate & " randuri exportate ", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        Else
                            MessageBox.Show("Export reusit", nrExportate & " randuri exportate ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                        ' dg is re-enabled and the thread field is cleared only on this branch.
                        ' stope_ButtonClick does both itself for a stopped export.
                        dg.Enabled = True
                        MyThreadExport = Nothing
                    Else
                        ii.Text = nrExportate
                        MessageBox.Show("Export oprit", ii.Text + " randuri exportate ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End Sub))
        End Try

    End Sub
    ''' <summary>
    ''' Shows the next company: navboolf makes CurrentCUI read the row after the current one. The
    ''' current row itself does not move.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        navboolp = False
        navboolf = True

        If dg.RowCount > 0 Then
            UmpleLista()
        End If


    End Sub
    ''' <summary>
    ''' MoveFirst moves the current row, which can also raise dg_CurrentCellChanged and refresh the
    ''' page before the explicit call. The flags are cleared first so CurrentCUI reads the new
    ''' current cell.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        navboolp = False
        navboolf = False
        BindingSource1.MoveFirst()
        If dg.RowCount > 0 Then
            UmpleLista()
        End If

    End Sub
    ''' <summary>
    ''' Shows the previous company through navboolp, without moving the current row.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        navboolf = False
        navboolp = True

        If dg.RowCount > 0 Then
            UmpleLista()

        End If

    End Sub
    ''' <summary>
    ''' Moves to the last row, then refreshes the page from the current cell as the first-row button
    ''' does.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        navboolp = False
        navboolf = False
        BindingSource1.MoveLast()

        If dg.RowCount > 0 Then
            UmpleLista()
        End If

    End Sub
    ''' <summary>
    ''' Keeps the section list in step with the category.
    ''' </summary>
    Private Sub CboCat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboCat.SelectedIndexChanged
        UmpleSect()
    End Sub
    ''' <summary>
    ''' Keeps the subsection list in step with the section.
    ''' </summary>
    Private Sub CboSect_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboSect.SelectedIndexChanged
        UmpleSubsect()
    End Sub
    ''' <summary>
    ''' Builds a SELECT over company joined with its subsection and country links and with subsect,
    ''' adds a WHERE from the lists that are not on "Oricare" and from the name box, stores it in
    ''' strTop, and reloads the list through UmpleFirme with flc True.
    ''' </summary>
    Private Sub BtnCauta_Click(sender As Object, e As EventArgs) Handles BtnCauta.Click
        Try
            FilterExp = ""
            vFirmaParam = Nothing
            ind = False
            ' DISTINCT collapses the duplicate rows that the LEFT JOINs produce for a company with
            ' several subsections or countries.
            strTop = "SELECT DISTINCT c.[codi], c.[sel], c.[firma] AS nfirma, c.[ca] " + _
                    "FROM ((company AS c LEFT JOIN company_subsect AS cs ON c.id = cs.company_id) LEFT JOIN company_country cc ON c.id = cc.company_id) " +
                    "LEFT JOIN subsect AS s ON s.id = cs.subsect_id "

            ' A chosen category filters both the subsection link and the country link. Worked
            ' example: category 3, county 12 and name "abc" with CboFirma at index 0 give "
            ' cs.cat_id = 3 AND cc.cat_id = 3 AND c.JUDE =12 AND  c.firma like ?", with
            ' vFirmaParam set to "abc%".
            If (CboCat.SelectedIndex <> 0) Then
                If ind = True Then
                    FilterExp = " AND cs.cat_id = " + CboCat.SelectedValue.ToString() + ""
                    FilterExp += " AND cc.cat_id = " + CboCat.SelectedValue.ToString()
                Else
                    FilterExp = " cs.cat_id = " + CboCat.SelectedValue.ToString() + ""
                    FilterExp += " AND cc.cat_id = " + CboCat.SelectedValue.ToString()
                    ind = True
                End If

            End If
            If (CboSect.SelectedIndex <> 0) Then
                If ind = True Then
                    FilterExp += " AND s.sect_id = " + CboSect.SelectedValue.ToString() + ""
                Else
                    FilterExp = " s.sect_id =" + CboSect.SelectedValue.ToString() + ""
                    ind = True
                End If
            End If
            If (CboSubsect.SelectedIndex <> 0) Then
                If ind = True Then
                    FilterExp += " AND cs.subsect_id = " + CboSubsect.SelectedValue.ToString() + ""
                Else
                    FilterExp = " cs.subsect_id =" + CboSubsect.SelectedValue.ToString() + ""
                    ind = True
                End If
            End If

            If (CboTara.SelectedIndex <> 0) Then
                If ind = True Then
                    FilterExp += " AND cc.country_id =" + CboTara.SelectedValue.ToString() + ""
                Else
                    FilterExp = " cc.country_id =" + CboTara.SelectedValue.ToString() + ""
                    ind = True
                End If
            End If
            If (CboJud.SelectedIndex <> 0) Then
                If ind = True Then
                    FilterExp = FilterExp + " AND c.JUDE =" + CboJud.SelectedValue.ToString() + ""
                Else
                    FilterExp = " c.JUDE =" + CboJud.SelectedValue.ToString() + ""
                    ind = True
                End If
            End If

            ' The name is passed as a parameter, not written into the text. Index 0 of CboFirma
            ' gives a prefix pattern, and any other index gives a pattern that matches anywhere in
            ' the name.
            If (TxtFirma.Text.Trim() <> "") Then
                If CboFirma.SelectedIndex = 0 Then
                    vFirmaParam = TxtFirma.Text.Trim() + "%"
                    If ind = True Then
                        FilterExp += " AND  c.firma like ?"
                    Else
                        FilterExp = " c.firma like ?"
                    End If
                Else
                    vFirmaParam = "%" + TxtFirma.Text.Trim() + "%"
                    If ind = True Then
                        FilterExp += " and  c.firma like ?"
                    Else
                        FilterExp = " c.firma like ?"
                    End If

                End If
                ind = True
            End If
            ' With no condition at all, the query lists every company.
            If FilterExp <> "" Then
                strTop += " WHERE " + FilterExp

            End If
            ' The highest ca comes first, which is the value held in hidden column 3.
            strTop += " ORDER BY c.[ca] DESC"
            ' UmpleFirme must see flc True to run strTop instead of the stored procedure.
            flc = True
            UmpleFirme()
            ' When nothing matches, GroupBox2 is hidden and wb2 is cleared. Otherwise GroupBox2 is
            ' shown again, since an earlier empty search may have hidden it.
            If dg.Rows.Count = 0 Then
                GroupBox2.Visible = False
                wb2.Navigate("")
                MessageBox.Show("Nu exista nici o inregistrare corespunzatoare criteriilor selectate", "Interogare", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                GroupBox2.Visible = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Puts every list back on "Oricare", clears the name and reloads the full list through
    ''' IncarcaFirmeSp. Setting CboCat and CboSect to index 0 can raise their handlers and reload
    ''' the dependent lists before the next line resets them. Errors are swallowed.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            CboCat.SelectedIndex = 0
            CboSect.SelectedIndex = 0
            CboSubsect.SelectedIndex = 0
            CboTara.SelectedIndex = 0
            CboJud.SelectedIndex = 0
            CboFirma.SelectedIndex = 0
            TxtFirma.Text = ""
            flc = False
            GroupBox2.Visible = True
            UmpleFirme()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Prints the detail page currently loaded in wb2, after a yes/no confirmation.
    ''' </summary>
    Private Sub ToolStripButton14_Click(sender As Object, e As EventArgs) Handles ToolStripButton14.Click
        Dim rez As DialogResult = MessageBox.Show("Confirmati printarea?", "Confirmare", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If rez = Windows.Forms.DialogResult.Yes Then
            wb2.Print()
        End If
    End Sub
    ''' <summary>
    ''' Checks that at least one row is checked, asks for an .xlsx path and starts umpleraportxls on
    ''' a background thread. The thread counts the checked rows again itself.
    ''' </summary>
    Private Sub ToolStripButton17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton17.Click

        Dim x As Integer
        Dim nrTotal As Integer = 0
        ' Commits a pending check box edit so that a box just clicked is counted.
        dg.EndEdit()
        For x = 0 To dg.Rows.Count - 1
            If (dg(1, x).Value = True) Then
                nrTotal = nrTotal + 1
            End If

        Next
        If nrTotal = 0 Then
            MessageBox.Show("Atentie! Pentru a realiza exportul trebuie sa selectati cel putin o firma ", nrTotal & " randuri exportate ", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else

            objSaveFileDialog = New SaveFileDialog
            objSaveFileDialog.Filter = "Excel Workbook (*.xlsx)|*.xlsx"
            objSaveFileDialog.Title = "Exportarea datelor selectate"

            If objSaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Try
                    ToolStripProgressBar1.Visible = True
                    MyThreadExport = New System.Threading.Thread(AddressOf umpleraportxls)
                    ' vexp must be set before Start because the thread reads it when it begins.
                    ' IsBackground lets the application exit without waiting for the export.
                    vexp = objSaveFileDialog.FileName
                    MyThreadExport.IsBackground = True
                    MyThreadExport.Start()
                Catch ex As Exception

                End Try

            End If
        End If

    End Sub
    ''' <summary>
    ''' Index 0 checks column 1 of every row and index 1 clears it. Other indexes change nothing.
    ''' </summary>
    Private Sub ToolStripComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ToolStripComboBox1.SelectedIndexChanged
        Dim i As Integer

        If ToolStripComboBox1.SelectedIndex = 0 Then

            For i = 0 To dg.Rows.Count - 1
                dg(1, i).Value = True
            Next
        End If
        If ToolStripComboBox1.SelectedIndex = 1 Then

            For i = 0 To dg.Rows.Count - 1
                dg(1, i).Value = False
            Next
        End If

    End Sub
    ''' <summary>
    ''' Every change of the current cell clears both direction flags and redraws the page for the
    ''' current row.
    ''' </summary>
    Private Sub dg_CurrentCellChanged(sender As Object, e As EventArgs) Handles dg.CurrentCellChanged
        navboolf = False
        navboolp = False
        ' With no rows, CurrentCUI would still index row 0, so the refresh is skipped.
        If dg.RowCount > 0 Then
            UmpleLista()
        End If
    End Sub
    ''' <summary>
    ''' Jumps to the first row in dv order whose column 2, trimmed and lowercased, starts with the
    ''' typed character. nrcar is always 1.
    ''' </summary>
    Private Sub dg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dg.KeyPress
        Dim nume As String
        Dim i, nrcar As Integer
        nume = e.KeyChar
        nrcar = nume.Length
        For i = 0 To dv.Count - 1
            If dv(i)(2).ToString.Trim.ToLower.Length >= nrcar Then
                If (dv(i)(2).ToString.Trim.ToLower.Substring(0, nrcar) = nume) Then
                    ' BindingSource1 wraps dv, so index i in dv is the same position. Moving it
                    ' moves dg's current row, which can refresh the page through
                    ' dg_CurrentCellChanged.
                    BindingSource1.Position = i
                    Exit For
                End If
            End If

        Next
    End Sub
    Private Sub CboGr_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Hides the progress controls, aborts the export thread and re-enables dg. Any exception is
    ''' swallowed, such as one from MyThreadExport already being Nothing after a finished export.
    ''' </summary>
    Private Sub stope_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stope.ButtonClick
        Try
            narata()
            ' The abort unwinds umpleraportxls through its Catch and Finally blocks on that
            ' thread, and its Finally reports the rows exported so far.
            MyThreadExport.Abort()
            MyThreadExport = Nothing
            dg.Enabled = True
            Me.Refresh()
        Catch
        End Try

    End Sub
End Class
