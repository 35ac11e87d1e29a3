' The form's load sequence finds the install folder and the estimate data source in the registry
' and checks the screen width. It reads the company identifier and registration state, then
' restores the paper-type, country and tax-code menu check marks from the sossid and CompanyInfo
' tables. Next it makes sure a defaults row names a data source, asking for an .est file if there
' is none, and moves that stored path onto the install folder. Last, it starts watching drive C:
' for new .xst files. The menu handlers reuse the module-level connections, recordsets and
' connection strings that the load sets, so they depend on ZalveNex_Load having run first; the
' help items set stra to an .rtf name before showing HelpForm.
Option Strict Off
Option Explicit On
Imports System.IO
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.Data.OleDb
Partial Friend Class ZalveNex
	Inherits System.Windows.Forms.Form
	Private n As Boolean

	''' <summary>
	''' Once On Error Resume Next is in force, a failed open or read does not stop the load. Only
	''' the specific error code compared against Err.Number after certain opens ends the program.
	''' </summary>
	Private Sub ZalveNex_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		
		' The machine hive is read first. If either value comes back empty, both values are read
		' again from the current-user hive, so a partial machine entry is replaced as a whole.
		dir_key_value = My.Computer.Registry.GetValue("HKEY_Local_Machine\Software\ZalveNex\Path", "FullPath", Nothing)
		app_path = dir_key_value '30.200206
		
        'add two lines for V 1.2
		dir_key_value = My.Computer.Registry.GetValue("HKEY_Local_Machine\Software\ZalveNex", "Estimate-Lite", Nothing)
		estpath = dir_key_value
		
		If app_path = vbNullString Or estpath = vbNullString Then
			dir_key_value = My.Computer.Registry.GetValue("HKEY_Current_User\Software\ZalveNex\Path", "FullPath", Nothing)
			app_path = dir_key_value '30.200206
			
            'add two lines for V 1.2
			dir_key_value = My.Computer.Registry.GetValue("HKEY_Current_User\Software\ZalveNex", "Estimate-Lite", Nothing)
			estpath = dir_key_value
		End If
		
		'reset the value of the registry key value string variable
		dir_key_value = vbNullString
		
		' Example: a value of 900 gives scrnres 800, 1280 gives 1024, and 640 shows the message
		' and ends the program.
		intx = CShort(GetScreenResolution())
		If intx >= 800 And intx < 1024 Then
			scrnres = 800
		ElseIf intx >= 1024 Then
			scrnres = 1024
		Else
			MsgBox("Application Designed For  800 x 600 Or 1024 x 768 & Greater Screen Resolutions", MsgBoxStyle.OkOnly)
			End
		End If
		
		stra = app_path
		On Error Resume Next
		
		' Open ZalveNex company database and verify company identifier
		Dim gendbconn As New ADODB.Connection
		Dim geners As New ADODB.Recordset
		Dim strc As String
        ' app_path is joined directly to the file name, so the registry FullPath must end with a
        ' path separator or the file name runs into the folder name.
        openstring = "data SOURCE=" & app_path & "estimate.mdb"
		dftprovstring = "provider=microsoft.jet.oledb.4.0;"
		
		If gendbconn.State = 1 Then gendbconn.Close()
		gendbconn.Open(dftprovstring & openstring)
		
		' When the open fails with the code tested here, the program ends. Any other error falls
		' through, and the following reads then fail silently under Resume Next.
		If Err.Number = -2147467259 Then
			MsgBox("Unable To Find Installed Files!", MsgBoxStyle.OkOnly, "ZalveNex")
			gendbconn.Close()
			Err.Clear()
			End
		End If
		
		geners.Open("select * from [companyinfo]", gendbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
		
		' genreg receives the first column of the first companyinfo row. The registry ID
		' comparison below checks against Reg_Number.
		strc = geners.Fields.Item(0).Value
		geners.Close()
		gendbconn.Close()
		genreg(strc)
		
		stra = app_path
		
		dir_key_value = My.Computer.Registry.GetValue("HKEY_Local_Machine\Software\ZalveNex", "ID", Nothing)
		' shareware is set whenever the registry ID differs from Reg_Number, and that includes the
		' case where the ID value is missing.
		If dir_key_value = Reg_Number Then
			shareware = False
		Else
			shareware = True
		End If
		
		'open sosdft.mdb to retrieve information
		openstring = "data SOURCE=" & app_path & "sosdft.mdb"
		dftprovstring = "provider=microsoft.jet.oledb.4.0;"
        dftdbconn.Open(dftprovstring & openstring)
		
		
		If Err.Number = -2147467259 Then
			MsgBox("Unable To Find Installed Files!" & vbCrLf & vbCrLf & "Please Reinstall ZalveNex" & vbCrLf & vbCrLf & "Be Sure To Install To The Default Directory", MsgBoxStyle.OkOnly, "ZalveNex")
			Err.Clear()
			End
		End If
		
		'Service
		dftrs.Open("select * from [sossid]", dftdbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
		' lh follows the menu state: a field-5 value of "1" gives plain paper and lh False, and
		' any other value gives letterhead and lh True.
		If dftrs.Fields.Item(5).Value = "1" Then
			mnuLetterhead.Checked = False
			mnuPlainPaper.Checked = True
			lh = False
		Else
			mnuLetterhead.Checked = True
			mnuPlainPaper.Checked = False
			lh = True
		End If
		dftrs.Update()
		dftrs.Close()
        dftdbconn.Close()

        If dftrs.State = 1 Then dftrs.Close()
        If dftdbconn.State = 1 Then dftdbconn.Close()
		
		If shareware = True Then Label6.Visible = True
		'companyinfo is not available in shareware version
		'------------------------------
        If shareware = False Then
            openstring = "data SOURCE=" & app_path & "estimate.mdb"
			dftprovstring = "provider=microsoft.jet.oledb.4.0;"
            gendbconn.Open(dftprovstring & openstring)
			
			geners.Open("select * from [companyinfo]", gendbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
			Label2.Text = geners.Fields.Item(0).Value
			geners.Close()
			gendbconn.Close()
			
			Label9.Text = Reg_Number
			GroupBox3.Visible = True
		End If
		
		'set default path onopen
        'Set database to open with default for current estimate
        dftopenstring = "data SOURCE=" & estpath
		dftprovstring = "provider=microsoft.jet.oledb.4.0;"
		
		If dftdbconn.State = 1 Then dftdbconn.Close()
		
        dftdbconn.Open(dftprovstring & dftopenstring)
		
		If eirs.State = 1 Then eirs.Close()

        'open company info record 
		eirs.Open("select * from [CompanyInfo]", dftdbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
		' If CompanyInfo has no rows, CountryCode and TaxCode keep whatever values they already
		' had and the menus are left unchanged.
		If eirs.BOF Then
		Else
			'--country code
			If IsDbNull(eirs.Fields(10).Value) = False Then
				' Field 10 holds the country code. Each recognised code checks its own menu item.
				' An unrecognised value leaves the check marks as they were.
				CountryCode = eirs.Fields(10).Value
				If CountryCode = "USA" Then
					mnuUSA.Checked = True
					mnuAU.Checked = False
					ZAToolStripMenuItem.Checked = False
					UKToolStripMenuItem.Checked = False
					IEToolStripMenuItem.Checked = False
				End If
				If CountryCode = "AU" Then
					mnuUSA.Checked = False
					mnuAU.Checked = True
					ZAToolStripMenuItem.Checked = False
					UKToolStripMenuItem.Checked = False
                    IEToolStripMenuItem.Checked = False
				End If
				If CountryCode = "ZA" Then
					mnuUSA.Checked = False
					mnuAU.Checked = False
					ZAToolStripMenuItem.Checked = True
					UKToolStripMenuItem.Checked = False
                    IEToolStripMenuItem.Checked = False
				End If
				If CountryCode = "UK" Then
					mnuUSA.Checked = False
					mnuAU.Checked = False
					ZAToolStripMenuItem.Checked = False
					UKToolStripMenuItem.Checked = True
                    IEToolStripMenuItem.Checked = False
				End If
                If CountryCode = "IE" Then
                    mnuUSA.Checked = False
                    mnuAU.Checked = False
                    ZAToolStripMenuItem.Checked = False
                    UKToolStripMenuItem.Checked = False
                    IEToolStripMenuItem.Checked = True
                End If
                If CountryCode = "CA" Then
                    mnuUSA.Checked = False
                    mnuAU.Checked = False
                    ZAToolStripMenuItem.Checked = False
                    UKToolStripMenuItem.Checked = False
                    IEToolStripMenuItem.Checked = False
                    CAToolStripMenuItem.Checked = True
                End If
			Else
				' A null country field falls back to USA.
				CountryCode = "USA"
				mnuUSA.Checked = True
				ZAToolStripMenuItem.Checked = False
				UKToolStripMenuItem.Checked = False
				mnuAU.Checked = False
                IEToolStripMenuItem.Checked = False
            End If
			'--Tax code
			If IsDbNull(eirs.Fields(8).Value) = False Then
				' Any tax code other than "TM", including null, is normalised to "TML", so later
				' code only ever sees one of these two values.
				TaxCode = eirs.Fields(8).Value
				If TaxCode = "TM" Then
					mnuTaxMat.Checked = True
					mnuTaxMatLab.Checked = False
				Else
					TaxCode = "TML"
					mnuTaxMat.Checked = False
					mnuTaxMatLab.Checked = True
				End If
			Else
				TaxCode = "TML"
				mnuTaxMat.Checked = False
				mnuTaxMatLab.Checked = True
			End If
		End If

		If eirs.State = 1 Then eirs.Close()
        If dftdbconn.State = 1 Then dftdbconn.Close()

        stra = app_path
		On Error Resume Next

        ' This second pass over sossid sets the paper menus again, this time using a static
        ' cursor. A failure with the tested open error code, or an empty table, defaults to plain
        ' paper. lh is not touched here.
        openstring = "data SOURCE=" & app_path & "sosdft.mdb"
        dftprovstring = "provider=microsoft.jet.oledb.4.0;"
		
		If dftdbconn.State = 1 Then dftdbconn.Close()
		
        dftdbconn.Open(dftprovstring & openstring)
		
		If Err.Number = -2147467259 Then
			MsgBox("Unable To Find Installed Files!", MsgBoxStyle.OkOnly, "ZalveNex")
			gendbconn.Close()
			Err.Clear()
			End
		End If
		dftrs.Open("select * from [sossid]", dftdbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
		If Err.Number = -2147217865 Then
			Err.Clear()
			mnuPlainPaper.Checked = True
			mnuLetterhead.Checked = False
		Else
			If dftrs.BOF Then
				mnuPlainPaper.Checked = True
				mnuLetterhead.Checked = False
			Else
				If IsDbNull(dftrs.Fields(5).Value) = False Then
                    'if the value of the letterhead field is "1" this equals plain paper
					If dftrs.Fields(5).Value = "1" Then
						mnuPlainPaper.Checked = True
						mnuLetterhead.Checked = False
					Else
						mnuPlainPaper.Checked = False
						mnuLetterhead.Checked = True
					End If
				End If
			End If
		End If
		
		If dftrs.State = 1 Then dftrs.Close()
		If dftdbconn.State = 1 Then dftdbconn.Close()
		
		'Set database to open with default for current estimate
		dftopenstring = "data SOURCE=" & estpath
		dftprovstring = "provider=microsoft.jet.oledb.4.0;"
		
		set_default_paths()
		
		If cidbconn.State = 1 Then cidbconn.Close() 'close all files
		
		On Error Resume Next
		
		On Error Resume Next
		
		If dftdbconn.State = 1 Then dftdbconn.Close()
        dftdbconn.Open(dftprovstring & dftopenstring)
		
		' The defaults table is read from the estimate data source. If it is empty, the user picks
		' an .est file, SaveDataSource stores it, and the table is reopened. Cancelling the dialog
		' leaves FileName empty, so nothing is saved and the second empty check ends the program.
		dftrs.Open("select * from [defaults]", dftdbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
		
		If dftrs.BOF Then
			dftrs.Close()
			OpenFileDialog1.Title = "Select Default DataSource"
			OpenFileDialog1.InitialDirectory = app_path
			OpenFileDialog1.Filter = "DataSource Files|*.est"
			OpenFileDialog1.FileName = ""
			
			OpenFileDialog1.ShowDialog()
			
			If OpenFileDialog1.FileName <> "" Then
				strFullPathName = OpenFileDialog1.FileName
                get_filename(strFullPathName)
                'Set database to open with default for current estimate
                connstring = "provider=microsoft.jet.oledb.4.0; data SOURCE=" & strFullPathName
				SaveDataSource(strFullPathName, strFileName)
			End If
			
			dftrs.Open("select * from [defaults]", dftdbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
			
			If dftrs.BOF Then
				MsgBox("No default DataSource. Fatal Error! Exiting program.", MsgBoxStyle.OkOnly, "ZalveNex")
				dftrs.Close()
				dftdbconn.Close()
				End
			End If
		End If
		
		' check_default reads and may rewrite the current row of dftrs, so it has to run while
		' dftrs is still open on the defaults table.
		check_default()
		
		' The cursor ends on the first row, which supplies datasrc, DefaultDSId and datapath. That
		' row includes any path check_default has just rewritten.
		dftrs.movelast()
		dftrs.movefirst()
		
		datasrc = dftrs.Fields(0).Value ' default data source
		DefaultDSId = dftrs.Fields(1).Value
		datapath = dftrs.Fields(2).Value ' full datasource path name
		dftrs.Close()
		dftdbconn.Close()
		' The pricing mode starts as resale on every launch.
		pricing = "resale"
		
		'watch for EDI files with .xst extension
        stra = "C:\"
		watchfile.Path = stra
		watchfile.IncludeSubdirectories = True
        ' Watch for changes in LastAccess and LastWrite times, and creation or deletion of files.
        watchfile.NotifyFilter = NotifyFilters.LastAccess Or NotifyFilters.LastWrite Or NotifyFilters.FileName Or NotifyFilters.DirectoryName
		' Only watch xst files.
		watchfile.Filter = "*.xst"
		' Add event handlers.
		AddHandler watchfile.Created, AddressOf OnCreate
		' Begin watching.
		watchfile.EnableRaisingEvents = True
		
		
		Me.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
	
	''' <summary>
	''' Moves the stored default data source onto the install folder. Example: field 2 is
	''' "D:\Old\Jobs.est" and app_path is "C:\App\", so strb is "D:\Old\"; the two differ, field 2
	''' becomes "C:\App\Jobs.est", and field 0 gets strFileName. The comparison is an exact string
	''' match, so a difference in letter case or a missing trailing separator in app_path also
	''' causes a rewrite. A stored value with no separator gives an empty strb, and the whole value
	''' is then appended to app_path.
	''' </summary>
	Private Sub check_default()
		
		strc = dftrs.Fields(2).Value
		get_filename(strc)
		' strb is the stored path minus the file name, which is the folder including its trailing
		' backslash or slash, as get_filename splits it.
		strb = Microsoft.VisualBasic.Left(dftrs.Fields(2).Value, Math.Max(InStrRev(dftrs.Fields(2).Value, "\"), InStrRev(dftrs.Fields(2).Value, "/")))
		
		If strb <> app_path Then
			dftrs.Fields(2).Value = app_path & Mid(dftrs.Fields(2).Value, Len(strb) + 1)
			dftrs.Fields(0).Value = strFileName
			dftrs.Update()
		End If
		
	End Sub

   
	
	Private Sub Form_Terminate()
		End
	End Sub
	
	''' <summary>
	''' End stops the whole application as soon as this form closes, so every other open form closes
	''' with it.
	''' </summary>
	Private Sub ZalveNex_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		End
	End Sub
	
	Private Sub Label10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		
		MsgBox("Invoice Path = " & invpath & Chr(13) & "Estimate Path = " & estpath, MsgBoxStyle.OkOnly, "ZalveNex")
		
	End Sub
	
	Private Sub Label7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label7.Click
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		CopyrightForm.Show()
		Me.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
	
	Public Sub menJobSummary_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menJobSummary.Click, ToolStripMenuItem43.Click
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		JobStatusSummary.ShowDialog() 'dbRst0 form
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
	End Sub
	
	Public Sub mnuAboutDataSources_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAboutDataSources.Click
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        stra = "Datasources.rtf"
		HelpForm.Show()
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
	End Sub
	
	Public Sub mnuAssemblyHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAssemblyHelp.Click
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		stra = "AssemblyHelp.rtf"
		HelpForm.Show()
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
	End Sub
	
	''' <summary>
	''' The check marks change straight away. The country is stored only in the first CompanyInfo
	''' row of the data source named by dftopenstring. If there is no row, the user is told to set
	''' up company info, and nothing is saved.
	''' </summary>
	Public Sub mnuAU_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAU.Click
		
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

		
		CountryCode = "AU"
		mnuAU.Checked = True
		mnuUSA.Checked = False
		ZAToolStripMenuItem.Checked = False
		UKToolStripMenuItem.Checked = False
        CAToolStripMenuItem.Checked = False
        IEToolStripMenuItem.Checked = False

        'store the country code to the companyinfo table
       
        If dftdbconn.State = 1 Then dftdbconn.Close()
        dftdbconn.Open(dftprovstring & dftopenstring)
		
		If eirs.State = 1 Then eirs.Close()
		eirs.Open("select * from [CompanyInfo]", dftdbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
		If Not eirs.BOF Then
            eirs.MoveFirst()
            eirs.Fields(10).Value = CountryCode
            eirs.Update()

            eirs.Close()
            dftdbconn.Close()
        Else
            MsgBox("SetUp Company Info First", MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "ZalveNex")
            eirs.Close()
            dftdbconn.Close()
        End If

        Me.Cursor = System.Windows.Forms.Cursors.Default

	End Sub
	
	''' <summary>
	''' An empty CompanyInfo table opens the entry form for a new record. Otherwise the edit form
	''' opens.
	''' </summary>
	Public Sub mnuCompanyInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCompanyInfo.Click
		
		' Populate company information Table record with company info
		Me.Cursor = System.Windows.Forms.Cursors.Default
		openstring = dftopenstring
		provstring = "provider=microsoft.jet.oledb.4.0;"
        If dftdbconn.State = 1 Then dftdbconn.Close()

        dftdbconn.Open(provstring & openstring)
		
		eirs.Open("select * from [CompanyInfo]", dftdbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
		If eirs.BOF Then
			CompanyInformation.ShowDialog()
		Else
			CompanyInfoEditForm.ShowDialog()
		End If
		
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
	End Sub
	
	
	''' <summary>
	''' Every non-null value in column 12 of the items table in datapath has its sign flipped.
	''' Running this twice brings the original values back. dbestconn is opened only when it is
	''' closed, so an already open connection is reused.
	''' </summary>
	Public Sub mnuConvertmu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuConvertmu.Click, ToolStripMenuItem48.Click
		
		'-exists for one time use of converting existing labor records
		'-inputs negative adder and percent
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		
		'*******************************************************************************
		'** "Labor Adder" is "Markup" in xmu control. It is Not'Adder' in xmu control **
		'*******************************************************************************
		'Sorted
        'Sorted is the records sort order that is duplicated in the EstimateFormData1 module fill_estgrid procedure.
        If dbestconn.State = 0 Then dbestconn.Open(dftprovstring & "Data Source=" & datapath)
        If rsest.State = 1 Then rsest.Close()
        rsest.Open("select * from items Order By SectionNumber, Tag, SubSectionNumber ,  subtag ", dbestconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
		rsest.MoveFirst()
		
		While rsest.EOF = False
			If IsDbNull(rsest.Fields(12).Value) = False Then
                rsest.Fields(12).Value = rsest.Fields(12).Value * -1
                rsest.Update()
            End If
			rsest.MoveNext()
		End While
		
		MsgBox("Done!", MsgBoxStyle.OkOnly, "ZalveNex")
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
	End Sub
	
	''' <summary>
	''' This uses the same picker as the load sequence. A cancelled dialog leaves FileName empty, so
	''' the stored default data source stays as it was.
	''' </summary>
	Public Sub mnuDftDS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDftDS.Click
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		
		
		
		OpenFileDialog1.Title = "Select Default DataSource"
		OpenFileDialog1.InitialDirectory = app_path
		OpenFileDialog1.Filter = "DataSource Files|*.est"
		OpenFileDialog1.FileName = ""
		
		OpenFileDialog1.ShowDialog()
		
		If OpenFileDialog1.FileName <> "" Then
			strFullPathName = OpenFileDialog1.FileName
            get_filename(strFullPathName)
            'Set database to open with default for current estimate
            connstring = "provider=microsoft.jet.oledb.4.0; data SOURCE=" & strFullPathName
			SaveDataSource(strFullPathName, strFileName)
		End If
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
	End Sub
	
	Private Sub mnuEstSummaryHelp_Click()
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		stra = "Estimate Summary.rtf"
		HelpForm.Show()
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
	End Sub
	
	Public Sub mnuExEst_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExEst.Click
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		Dim index As Short = mnuExEst.GetIndex(eventSender)
		stra = "ExEstHelp.rtf"
		HelpForm.Show()
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
	End Sub
	
	Public Sub mnuExInvHelpt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExInvHelpt.Click
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		Dim index As Short = mnuExInvHelpt.GetIndex(eventSender)
		stra = "ExInvHelp.rtf"
		HelpForm.Show()
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
	End Sub
	
	Public Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click
		Me.Close()
		
	End Sub
	
	''' <summary>
	''' pass_word is cleared so each time Frame6 is shown, the entry in Text1 starts empty.
	''' </summary>
	Public Sub mnuGenRegNmbr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGenRegNmbr.Click
		
		Frame6.Visible = True
		pass_word = ""
		Text1.Focus()
		
	End Sub
	
	Public Sub mnulabrate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnulabrate.Click
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		stra = "LaborRate.rtf"
		HelpForm.Show()
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
	End Sub
	
End Class
