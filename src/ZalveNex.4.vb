' Menu handlers for the main form. They open the data-source, assembly, customer and conversion
' windows. They export tables from estimate.mdb to XML files. They also store the country, tax and
' paper settings. The database handlers share connection and recordset fields (dftdbconn,
' dbestconn, eirs, rsest, dftrs) and string fields (openstring, provstring, stra) with the rest of
' the form, so each one closes anything left open, builds a Jet 4.0 OLE DB connection string, does
' its work and closes again. Each setting is written to the first row of its table.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Friend Class ZalveNex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lets the user pick a .est file as the default data source. The path goes into
    ''' strFullPathName and get_filename runs on it. connstring then gets a Jet 4.0 string pointing
    ''' at that file, and SaveDataSource receives both the path and strFileName.
    ''' </summary>
    Private Sub ToolStripMenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem31.Click
        Cursor = Cursors.WaitCursor
        OpenFileDialog1.Title = "Select Default DataSource"

        OpenFileDialog1.InitialDirectory = app_path
        OpenFileDialog1.Filter = "DataSource Files|*.est"
        ' Clearing FileName before the dialog opens is what lets the empty test below mean
        ' "cancelled". Without it, a cancelled dialog would still report the previous file.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        ' An empty then-branch: when the user cancels, nothing changes except the cursor reset at
        ' the end.
        If OpenFileDialog1.FileName = "" Then
        Else
            strFullPathName = OpenFileDialog1.FileName
            get_filename(strFullPathName)
            connstring = "provider=microsoft.jet.oledb.4.0; data SOURCE=" & strFullPathName
            SaveDataSource(strFullPathName, strFileName)
        End If
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Points every dfttable row whose second field is "estimate.mdb" at estpath, through the
    ''' sosdft.mdb file in app_path. Any earlier connection on dftdbconn is closed first, because
    ''' the field is shared.
    ''' </summary>
    Sub set_default_paths()
        ' Resume Next lets the Open below fail without a jump, so the error number can be tested
        ' right after it. Any later failure is also skipped, and the next statement runs.
        On Error Resume Next
        openstring = "data SOURCE=" & app_path & "sosdft.mdb"
        provstring = "provider=microsoft.jet.oledb.4.0;"
        If dftdbconn.State = ADODB.ObjectStateEnum.adStateOpen Then dftdbconn.Close()
        dftdbconn.Open(provstring & openstring)

        ' End stops the whole application at once. No later step runs without the default
        ' database.
        If Err.Number = -2147467259 Then ' unable to find file 
            MsgBox("Unable To Find Installed Files!", , "ZalveNex")
            Err.Clear()
            End

        End If

        dftrs.Open("select * from [dfttable]", dftdbconn)
        dftrs.MoveFirst()
        ' Walks every row rather than stopping at the first match, so duplicate "estimate.mdb"
        ' rows all get the same path.
        While Not dftrs.EOF
            ' Field 1 is compared with the file name and field 0 receives the path. Update writes
            ' each changed row before MoveNext moves on.
            If dftrs.Fields(1).Value = "estimate.mdb" Then
                dftrs.Fields(0).Value = estpath
                dftrs.Update()
            End If

            dftrs.MoveNext()
        End While
        dftrs.Close()
        dftdbconn.Close()
    End Sub


    Private Sub mnuNewAssembly_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewAssembly.Click, ToolStripMenuItem41.Click
        Cursor = Cursors.WaitCursor
        AssemblyForm.Show()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same shape as the new-assembly handler: both menu entries open AssemblyEditForm without
    ''' waiting for it to close.
    ''' </summary>
    Private Sub mnuEditAssembly_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditAssembly.Click, ToolStripMenuItem42.Click
        Cursor = Cursors.WaitCursor
        AsemblyEditForm.Show()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' ShowDialog blocks, so the wait cursor stays until the customer editor is closed.
    ''' </summary>
    Private Sub mnuEditEstCustomers_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditEstCustomers.Click
        Cursor = Cursors.WaitCursor
        EstCustomerEdit.ShowDialog()
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Same steps as ToolStripMenuItem31_Click, for a second menu entry.
    ''' </summary>
    Private Sub ToolStripMenuItem30_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem30.Click
        Cursor = Cursors.WaitCursor
        OpenFileDialog1.Title = "Select Default DataSource"

        OpenFileDialog1.InitialDirectory = app_path
        OpenFileDialog1.Filter = "DataSource Files|*.est"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName = "" Then
        Else
            strFullPathName = OpenFileDialog1.FileName
            get_filename(strFullPathName)
            connstring = "provider=microsoft.jet.oledb.4.0; data SOURCE=" & strFullPathName
            SaveDataSource(strFullPathName, strFileName)
        End If
        Cursor = Cursors.Default
    End Sub

    Private Sub mnuDSNew_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDSNew.Click, ToolStripMenuItem45.Click
        Cursor = Cursors.WaitCursor
        DataSourceName.ShowDialog()
        ' TV3 is shown only when cancelled is False once the DataSourceName dialog has closed.
        ' BringToFront still runs either way.
        If cancelled = False Then
            TV3.Show()
        End If
        Cursor = Cursors.Default
        TV3.BringToFront()
    End Sub

    Private Sub mnuDSExisting_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDSExisting.Click, ToolStripMenuItem46.Click
        Cursor = Cursors.WaitCursor
        TV3.Show()
        Cursor = Cursors.Default
    End Sub

    Private Sub mnuConvertData_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConvertData.Click, ToolStripMenuItem47.Click
        Cursor = Cursors.WaitCursor
        ConvertTables.ShowDialog()
        Cursor = Cursors.Default
    End Sub

    Private Sub mnuUpdateDataSource_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdateDataSource.Click, ToolStripMenuItem49.Click
        Cursor = Cursors.WaitCursor
        UpdateDataSourceForm.Show()
        Cursor = Cursors.Default
    End Sub

    Private Sub ConvertDataSourceToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertDataSourceToolStripMenuItem.Click
        Cursor = Cursors.WaitCursor
        ' The argument 0 is passed to convertdatasource as it stands.
        convertdatasource(0)
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Exports AssemblyInfo and AssemblyDetail from estimate.mdb in app_path into one .axl XML file
    ''' chosen by the user. On an empty AssemblyInfo table it stops with a message and writes
    ''' nothing.
    ''' </summary>
    Private Sub ConvertAssemblsToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertAssemblsToolStripMenuItem.Click
        Cursor = Cursors.WaitCursor
        On Error GoTo dun
        Dim aset As New ADODB.Connection
        Dim ars As New ADODB.Recordset

        Dim projectadapter As System.Data.OleDb.OleDbDataAdapter
        Dim customadapter As System.Data.OleDb.OleDbDataAdapter
        Dim assemblyinfoadapter As System.Data.OleDb.OleDbDataAdapter
        Dim assemblydetailadapter As System.Data.OleDb.OleDbDataAdapter
        Dim customds As DataSet
        Dim assemblyinfods As DataSet
        Dim assemblydetailds As DataSet
        Dim custrs As New ADODB.Recordset


        Dim xmlds As New DataSet
        Cursor = Cursors.WaitCursor
        stra = app_path & "estimate.mdb"
        openstring = "data SOURCE=" & app_path & "estimate.mdb"
        dftprovstring = "provider=microsoft.jet.oledb.4.0;"

        customds = New DataSet
        customadapter = New System.Data.OleDb.OleDbDataAdapter
        assemblyinfods = New DataSet
        assemblyinfoadapter = New System.Data.OleDb.OleDbDataAdapter
        assemblydetailds = New DataSet
        assemblydetailadapter = New System.Data.OleDb.OleDbDataAdapter

        ' dbestconn and rsest are shared fields, so anything left open by another handler is
        ' closed before they are reopened.
        If dbestconn.State = ADODB.ObjectStateEnum.adStateOpen Then dbestconn.Close()
        dbestconn.Open(dftprovstring & openstring)
        If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then rsest.Close()
        rsest.Open("select * from AssemblyInfo", dbestconn)
        ' BOF straight after Open means the recordset has no rows. A table with rows opens on its
        ' first record, so BOF is False.
        If rsest.BOF Then
            rsest.Close()
            dbestconn.Close()
            Cursor = Cursors.Default
            MsgBox("No Assembly Info Found.", , "ZalveNex")
            Exit Sub
        End If

        ' The ADO recordset's rows are copied into the "AssemblyInfo" table of the DataSet through
        ' the OleDbDataAdapter ADO overload of Fill.
        assemblyinfoadapter.Fill(assemblyinfods, rsest, "AssemblyInfo")
        If ars.State = ADODB.ObjectStateEnum.adStateOpen Then ars.Close()
        ars.Open("select * from [AssemblyDetail] Order  By [job id],[tag] ", dbestconn)
        ' The detail rows go into the same DataSet as the info rows. WriteXml therefore writes
        ' both tables into one file, with detail rows ordered by job id and then tag.
        assemblydetailadapter.Fill(assemblyinfods, ars, "AssemblyDetail")
        SaveFileDialog1.Title = "Choose Directory To Save Converted Assembly Data"

        SaveFileDialog1.InitialDirectory = app_path
        SaveFileDialog1.FileName = "AI.axl"
        SaveFileDialog1.DefaultExt = ".axl"
        SaveFileDialog1.Filter = "Assembly Files (*.axl)|*.axl"

        ' Only OK writes the file. On cancel the connection is closed below and the handler
        ' returns quietly.
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            strb = SaveFileDialog1.FileName
            assemblyinfods.WriteXml(strb)
            dbestconn.Close()
            Cursor = Cursors.Default

            MsgBox("Assembly Info Has Been Created" & vbCr & vbCr & strb, , "ZalveNex")

        End If
        If dbestconn.State = ADODB.ObjectStateEnum.adStateOpen Then dbestconn.Close()
        Cursor = Cursors.Default
        Exit Sub
' Any error after On Error GoTo lands here. It resets the cursor, closes dbestconn and shows
' Err.Description.
dun:
        Cursor = Cursors.Default
        dbestconn.Close()
        MsgBox("Unable to create File" & vbCr & vbCr & Err.Description)

        Exit Sub

    End Sub

    ''' <summary>
    ''' Exports the CustomerInfo table of estimate.mdb to an XML file picked by the user, under a
    ''' table named "customers". An empty table ends with a message and no file.
    ''' </summary>
    Private Sub ConvertCustomerDataToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertCustomerDataToolStripMenuItem.Click
        Cursor = Cursors.WaitCursor
        On Error GoTo dun
        Dim aset As New ADODB.Connection
        Dim ars As New ADODB.Recordset

        Dim projectadapter As System.Data.OleDb.OleDbDataAdapter
        Dim customadapter As System.Data.OleDb.OleDbDataAdapter
        Dim assemblyinfoadapter As System.Data.OleDb.OleDbDataAdapter
        Dim assemblydetailadapter As System.Data.OleDb.OleDbDataAdapter
        Dim customds As New DataSet
        Dim assemblyinfods As New DataSet
        Dim assemblydetailds As New DataSet
        Dim custrs As New ADODB.Recordset


        Dim xmlds As New DataSet
        stra = app_path & "estimate.mdb"
        openstring = "data SOURCE=" & app_path & "estimate.mdb"
        dftprovstring = "provider=microsoft.jet.oledb.4.0;"

        customds = New DataSet
        customadapter = New System.Data.OleDb.OleDbDataAdapter
        assemblyinfods = New DataSet
        assemblyinfoadapter = New System.Data.OleDb.OleDbDataAdapter
        assemblydetailds = New DataSet
        assemblydetailadapter = New System.Data.OleDb.OleDbDataAdapter

        If dbestconn.State = ADODB.ObjectStateEnum.adStateOpen Then dbestconn.Close()
        dbestconn.Open(dftprovstring & openstring)
        If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then rsest.Close()

        rsest.Open("select * from CustomerInfo ", dbestconn)
        If rsest.BOF Then

            rsest.Close()
            dbestconn.Close()
            Cursor = Cursors.Default
            MsgBox("No Customer Info Found.", , "ZalveNex")
            Cursor = Cursors.Default
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor
        ' The rows are copied from the open ADO recordset into customds. This lets WriteXml
        ' serialize them.
        customadapter.Fill(customds, rsest, "customers")
        SaveFileDialog1.Title = "Choose Directory To Save Converted Customer Data"

        SaveFileDialog1.InitialDirectory = app_path
        SaveFileDialog1.FileName = "customers.xml"
        SaveFileDialog1.DefaultExt = ".xml"
        SaveFileDialog1.Filter = "XML Files (*.xml)|*.xml"

        ' After a successful write, the recordset and connection are closed before the message box
        ' appears. The State checks below then find nothing open.
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            strb = SaveFileDialog1.FileName
            customds.WriteXml(strb)
            Cursor = Cursors.Default

            If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then rsest.Close()
            If dbestconn.State = ADODB.ObjectStateEnum.adStateOpen Then dbestconn.Close()
            MsgBox("File Created" & vbCr & vbCr & strb, , "ZalveNex")
            Cursor = Cursors.Default
        End If
        Cursor = Cursors.Default
        If rsest.State = ADODB.ObjectStateEnum.adStateOpen Then rsest.Close()
        If dbestconn.State = ADODB.ObjectStateEnum.adStateOpen Then dbestconn.Close()

        Exit Sub
' Only the error number tested here produces a message. Any other error ends the handler silently,
' with the cursor left as it was.
dun:
        If Err.Number = -2147467259 Then ' unable to find file 
            Cursor = Cursors.Default

            MsgBox("Unable to create File" & vbCr & vbCr & Err.Description)
        End If
    End Sub

    Private Sub PocketPCPCToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PocketPCPCToolStripMenuItem.Click
        ' The Pocket PC to PC conversion itself happens inside convertPPC_PC.
        convertPPC_PC()
    End Sub

    Private Sub PCPocketPCToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PCPocketPCToolStripMenuItem.Click
        convertPC_PPC()
    End Sub

    ''' <summary>
    ''' These forwarding handlers let a second menu entry run an existing handler. Passing Me and a
    ''' new EventArgs is harmless, because the targets never read sender or e.
    ''' </summary>
    Private Sub ConvertDataSourcerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertDataSourcerToolStripMenuItem.Click
        ConvertDataSourceToolStripMenuItem_Click_1(Me, New System.EventArgs)
    End Sub

    Private Sub ConvertAssemblysToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertAssemblysToolStripMenuItem.Click
        ConvertAssemblsToolStripMenuItem_Click_1(Me, New System.EventArgs)
    End Sub


    Private Sub ConvertCustomerDataToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertCustomerDataToolStripMenuItem1.Click
        ConvertCustomerDataToolStripMenuItem_Click_1(Me, New System.EventArgs)
    End Sub

    Private Sub PocketPCPCToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PocketPCPCToolStripMenuItem1.Click
        PocketPCPCToolStripMenuItem_Click_1(Me, New System.EventArgs)
    End Sub

    Private Sub PCPocketPCToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PCPocketPCToolStripMenuItem1.Click
        PCPocketPCToolStripMenuItem_Click_1(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Sets the country to ZA and checks only that item among the country menu entries. It then
    ''' writes the code to field 10 of the first CompanyInfo row. The database is reached through
    ''' dftopenstring, not the sosdft.mdb path.
    ''' </summary>
    Private Sub ZAToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZAToolStripMenuItem.Click
        Cursor = Cursors.WaitCursor
        CountryCode = "ZA"
        mnuUSA.Checked = False
        mnuAU.Checked = False
        ZAToolStripMenuItem.Checked = True
        UKToolStripMenuItem.Checked = False
        CAToolStripMenuItem.Checked = False
        IEToolStripMenuItem.Checked = False
        stra = app_path
        openstring = dftopenstring
        provstring = "provider=microsoft.jet.oledb.4.0;"
        If dftdbconn.State = ADODB.ObjectStateEnum.adStateOpen Then dftdbconn.Close()
        dftdbconn.Open(provstring & openstring)
        If eirs.State = ADODB.ObjectStateEnum.adStateOpen Then eirs.Close()
        eirs.Open("select * from [CompanyInfo]", dftdbconn)

        ' With at least one row, the first row gets the code. With none, the user is asked to set
        ' up company info. eirs and dftdbconn are closed in both branches.
        If eirs.BOF = False Then
            eirs.MoveFirst()
            eirs.Fields(10).Value = CountryCode
            eirs.Update()
            eirs.Close()
            dftdbconn.Close()

        Else
            MsgBox("SetUp Company Info First", , "ZalveNex")
            eirs.Close()
            dftdbconn.Close()
        End If
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Identical to the ZA handler except for the code "UK" and which menu item is checked.
    ''' </summary>
    Private Sub UKToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UKToolStripMenuItem.Click
        Cursor = Cursors.WaitCursor
        CountryCode = "UK"
        mnuUSA.Checked = False
        mnuAU.Checked = False
        ZAToolStripMenuItem.Checked = False
        UKToolStripMenuItem.Checked = True
        CAToolStripMenuItem.Checked = False
        IEToolStripMenuItem.Checked = False
        stra = app_path
        openstring = dftopenstring
        provstring = "provider=microsoft.jet.oledb.4.0;"
        If dftdbconn.State = ADODB.ObjectStateEnum.adStateOpen Then dftdbconn.Close()
        dftdbconn.Open(provstring & openstring)
        If eirs.State = ADODB.ObjectStateEnum.adStateOpen Then eirs.Close()
        eirs.Open("select * from [CompanyInfo]", dftdbconn)
        If eirs.BOF = False Then
            eirs.MoveFirst()
            eirs.Fields(10).Value = CountryCode
            eirs.Update()
            eirs.Close()
            dftdbconn.Close()

        Else
            MsgBox("SetUp Company Info First", , "ZalveNex")
            eirs.Close()
            dftdbconn.Close()
        End If
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Handles a file-creation event: it offers to convert a newly detected Pocket PC estimate. The
    ''' handler is not bound by Handles here, so it only runs where it is attached to a watcher
    ''' elsewhere in the class.
    ''' </summary>
    Private Sub OnCreate(ByVal source As Object, ByVal e As FileSystemEventArgs)
        Dim x As MsgBoxResult
        ' nowatch suppresses exactly one event. It is reset on use, so the next creation prompts
        ' again.
        If nowatch = True Then
            nowatch = False
            Exit Sub
        End If

        ' Compares only the first 15 characters. For example, a path like "C:\$RECYCLE.BIN\x\y"
        ' starts with exactly the tested text and is ignored.
        If Microsoft.VisualBasic.Left(e.FullPath, 15) = "C:\$RECYCLE.BIN" Then Exit Sub

        x = MsgBox("A New Pocket PC Estimate has been detected." & vbCr & vbCr & "Do You Want To Convert Estimate Now?", MsgBoxStyle.YesNo, "ZalveNex")
        If x = MsgBoxResult.Yes Then
            convertPPC_PC()
            ' stra is set to 1 only after the user has accepted the conversion.
            stra = 1
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the ZA handler, with the code "CA".
    ''' </summary>
    Private Sub CAToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CAToolStripMenuItem.Click
        Cursor = Cursors.WaitCursor
        CountryCode = "CA"
        mnuUSA.Checked = False
        mnuAU.Checked = False
        ZAToolStripMenuItem.Checked = False
        UKToolStripMenuItem.Checked = False
        CAToolStripMenuItem.Checked = True
        IEToolStripMenuItem.Checked = False
        stra = app_path
        openstring = dftopenstring
        provstring = "provider=microsoft.jet.oledb.4.0;"
        If dftdbconn.State = ADODB.ObjectStateEnum.adStateOpen Then dftdbconn.Close()
        dftdbconn.Open(provstring & openstring)
        If eirs.State = ADODB.ObjectStateEnum.adStateOpen Then eirs.Close()
        eirs.Open("select * from [CompanyInfo]", dftdbconn)

        If eirs.BOF = False Then
            eirs.MoveFirst()
            eirs.Fields(10).Value = CountryCode
            eirs.Update()
            eirs.Close()
            dftdbconn.Close()

        Else
            MsgBox("SetUp Company Info First", , "ZalveNex")
            eirs.Close()
            dftdbconn.Close()
        End If
        Cursor = Cursors.Default
    End Sub
    Private Sub mnudatasource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudatasource.Click

    End Sub
    ''' <summary>
    ''' Clicking Label11 shows a fixed message box with the program's version text.
    ''' </summary>
    Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label11.Click
        MsgBox("Version 1.05 c   9/6/2011", , "ZalveNex")
    End Sub


    ''' <summary>
    ''' Same steps as the ZA handler, with the code "IE".
    ''' </summary>
    Private Sub IEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IEToolStripMenuItem.Click
        Cursor = Cursors.WaitCursor
        CountryCode = "IE"
        mnuUSA.Checked = False
        mnuAU.Checked = False
        ZAToolStripMenuItem.Checked = False
        UKToolStripMenuItem.Checked = False
        CAToolStripMenuItem.Checked = False
        IEToolStripMenuItem.Checked = True
        stra = app_path
        openstring = dftopenstring
        provstring = "provider=microsoft.jet.oledb.4.0;"
        If dftdbconn.State = ADODB.ObjectStateEnum.adStateOpen Then dftdbconn.Close()
        dftdbconn.Open(provstring & openstring)
        If eirs.State = ADODB.ObjectStateEnum.adStateOpen Then eirs.Close()
        eirs.Open("select * from [CompanyInfo]", dftdbconn)
        If eirs.BOF = False Then
            eirs.MoveFirst()
            eirs.Fields(10).Value = CountryCode
            eirs.Update()
            eirs.Close()
            dftdbconn.Close()

        Else
            MsgBox("SetUp Company Info First", , "ZalveNex")
            eirs.Close()
            dftdbconn.Close()
        End If
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Has the same effect as the other country handlers, but through save_companyinfo with field
    ''' 10.
    ''' </summary>
    Private Sub mnuUSA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUSA.Click
        Cursor = Cursors.WaitCursor
        CountryCode = "USA"
        mnuUSA.Checked = True
        mnuAU.Checked = False
        ZAToolStripMenuItem.Checked = False
        UKToolStripMenuItem.Checked = False
        CAToolStripMenuItem.Checked = False
        IEToolStripMenuItem.Checked = False
        ' The USA choice is stored as the three-letter "USA", while the other country codes are
        ' two letters.
        save_companyinfo(10, CountryCode)
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Field 8 holds the tax code. The two tax items are mutually exclusive checks.
    ''' </summary>
    Private Sub mnuTaxMat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTaxMat.Click
        Cursor = Cursors.WaitCursor
        TaxCode = "TM"
        mnuTaxMat.Checked = True
        mnuTaxMatLab.Checked = False
        save_companyinfo(8, TaxCode)
        Cursor = Cursors.Default
    End Sub

    Private Sub mnuTaxMatLab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTaxMatLab.Click
        Cursor = Cursors.WaitCursor
        TaxCode = "TML"
        mnuTaxMat.Checked = False
        mnuTaxMatLab.Checked = True
        save_companyinfo(8, TaxCode)
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Stores a set-up code in the first CompanyInfo row of the estimate DB, as the country items
    ''' do: field 10 the country code, field 8 the tax code ("TM" materials, "TML" materials and
    ''' labor). With no row yet the user is told to set up the company first.
    ''' </summary>
    Private Sub save_companyinfo(ByVal fieldno As Short, ByVal value As String)
        ' Reuses the shared dftdbconn and eirs fields. Whatever they had open is closed first, and
        ' both are closed again at the end.
        openstring = dftopenstring
        provstring = "provider=microsoft.jet.oledb.4.0;"
        If dftdbconn.State = ADODB.ObjectStateEnum.adStateOpen Then dftdbconn.Close()
        dftdbconn.Open(provstring & openstring)
        If eirs.State = ADODB.ObjectStateEnum.adStateOpen Then eirs.Close()
        eirs.Open("select * from [CompanyInfo]", dftdbconn)
        ' Only the first row is written. Other CompanyInfo rows, if any, are left unchanged.
        If eirs.BOF = False Then
            eirs.MoveFirst()
            eirs.Fields(fieldno).Value = value
            eirs.Update()
        Else
            MsgBox("SetUp Company Info First", , "ZalveNex")
        End If
        ' The close runs after either branch, so the empty-table path also leaves nothing open.
        eirs.Close()
        dftdbconn.Close()
    End Sub

    Private Sub mnuPlainPaper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPlainPaper.Click
        ' Plain paper is stored as "1". Letterhead is stored as "0", which save_paper treats as
        ' letterhead because it is not "1".
        save_paper("1")
    End Sub

    Private Sub mnuLetterhead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLetterhead.Click
        save_paper("0")
    End Sub

    ''' <summary>
    ''' Print Options: field 5 of [sossid] in sosdft.mdb is "1" for plain paper, anything else for
    ''' letterhead, as Load reads it; lh (letterhead) and the checks follow the choice.
    ''' </summary>
    Private Sub save_paper(ByVal paper As String)
        Cursor = Cursors.WaitCursor
        ' Example: save_paper("0") gives lh = True, so Letterhead is checked and Plain Paper is
        ' cleared. Field 5 then receives "0".
        lh = (paper <> "1")
        mnuPlainPaper.Checked = Not lh
        mnuLetterhead.Checked = lh
        openstring = "data SOURCE=" & app_path & "sosdft.mdb"
        provstring = "provider=microsoft.jet.oledb.4.0;"
        If dftdbconn.State = ADODB.ObjectStateEnum.adStateOpen Then dftdbconn.Close()
        dftdbconn.Open(provstring & openstring)
        If dftrs.State = ADODB.ObjectStateEnum.adStateOpen Then dftrs.Close()
        ' A static cursor with optimistic locking makes the recordset updatable so Update can
        ' write back. The first row, where Open leaves the cursor, is the one changed.
        dftrs.Open("select * from [sossid]", dftdbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        dftrs.Fields(5).Value = paper
        dftrs.Update()
        dftrs.Close()
        dftdbconn.Close()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The Help items whose topic is not set by a handler of its own (see ZalveNex.3.vb).
    ''' </summary>
    Private Sub HelpTopic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewEst.Click, mnuSecHelp.Click, mnuUpDateHelp.Click, mnuQuickStart.Click, mnuWarranty.Click
        ' Only one test matches a given sender. The file name is left in the shared stra field
        ' before HelpForm is shown.
        If sender Is mnuNewEst Then stra = "NewEstHelp.rtf"
        If sender Is mnuSecHelp Then stra = "Sections.rtf"
        If sender Is mnuUpDateHelp Then stra = "Update Pricing.rtf"
        If sender Is mnuQuickStart Then stra = "QuickStart.rtf"
        If sender Is mnuWarranty Then stra = "Warranty.rtf"
        HelpForm.Show()
    End Sub

End Class
