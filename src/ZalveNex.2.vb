Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math

Partial Friend Class ZalveNex
    Inherits System.Windows.Forms.Form

    Public WithEvents _mnuAssemblys_4 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuNewAssembly As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEditAssembly As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEditEstCustomers As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuGenRegNmbr As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Reports the desktop's width in pixels, found by subtracting Left from Right of the desktop
    ''' window's rectangle; under Option Strict Off the Integer becomes a String on return, so a
    ''' rectangle from 0 to 1920 gives "1920".
    ''' </summary>
    Public Function GetScreenResolution() As String
        Dim hwndOfDesktop As Integer
        Dim theBottom As Integer
        Dim r As Integer
        Dim rectOfDesktop As New RECT

        'at this point rectOfDesktop is an uninitialized structure
        'the GetDesktopWindow obtains the window handle for the
        'user's desktop
        hwndOfDesktop = GetDesktopWindow()

        'next we query the size of the desktop window which fills
        'in rectOfDesktop
        r = GetWindowRect(hwndOfDesktop, rectOfDesktop)

        theBottom = rectOfDesktop.Right - rectOfDesktop.Left

        Return theBottom
    End Function

    ''' <summary>
    ''' Builds Reg_Number from strText, first forcing strText to exactly seven characters; because
    ''' strText is ByRef, the caller's string is changed too.
    ''' </summary>
    Private Sub GenReg(ByRef strText As String)
        Me.Cursor = Cursors.WaitCursor
        Reg_Number = ""
        intX = Len(strText)
        ' Short input is padded from the chart, starting at the input's own length: "ABCD" (length
        ' 4) takes 3 chars from position 4 of the chart.
        If intX < 7 Then
            Dim chart As String = "89ABCDE67FGHJKLMNP45QRTUV23W01XY"
            inty = 7 - intX
            stra = Mid(chart, intX, inty)
            strText = strText & stra
        End If
        If intX > 7 Then
            strText = Microsoft.VisualBasic.Right(strText, 7)
        End If
        intX = Len(strText)
        ' The loop runs once per character (seven times), since a counts up to intX and then c
        ' stops it.
        a = 1 : c = 1 : X = 0 : inta = 0 : inty = 0
        While c <> 0
            X = X + 1
            str1 = Microsoft.VisualBasic.Right(strText, X)
            str2 = Microsoft.VisualBasic.Left(strText, X)
            ' str3 is the character at position 8-X and str4 the one at X, so each pass pairs
            ' mirror-image characters; at X = 4 both are the middle character, so their XOR is 0.
            str3 = Microsoft.VisualBasic.Left(str1, 1)
            str4 = Microsoft.VisualBasic.Right(str2, 1)
            inta = Microsoft.VisualBasic.Asc(str3)
            intb = Microsoft.VisualBasic.Asc(str4)
            ' Asc reads only the first character, so the second term XORs character 8-X with the
            ' first character of strText.
            intc = (inta Xor intb) + (Microsoft.VisualBasic.Asc(str1) Xor Microsoft.VisualBasic.Asc(str2))
            ' Hex pieces vary in length, so Reg_Number's length depends on the values.
            stra = Hex(intc)
            Reg_Number = Reg_Number & stra
            a = a + 1
            If a > intX Then c = 0
        End While
        Me.Cursor = Cursors.Default

    End Sub

    Public Sub AboutControl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AboutControl.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Dim index As Short = AboutControl.GetIndex(eventSender)
        CopyrightForm.Show()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub


    Public Sub ExistingEstimateControl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ExistingEstimateControl.Click, ToolStripMenuItem39.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' These shared flags are cleared before the estimate form is shown or brought forward.
        returnflag = 0 : est_asm_is_loaded = False
        If EstimateViewEditForm2.Visible = True Then
            Y = ShowWindow(EstimateViewEditForm2.Handle.ToInt32, 10)
        Else
            EstimateViewEditForm2.Show()
        End If
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub


    Public Sub NewEstimateControl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NewEstimateControl.Click, ToolStripMenuItem38.Click
        ' Routes both menu entries through the take-off form's own New handler, so a new estimate
        ' starts the same way from either place.
        EstmateTakeOffForm.mnuNew_Click(eventSender, eventArgs)
    End Sub


    Function Find_App_Path() As String
        Return System.AppDomain.CurrentDomain.BaseDirectory
    End Function
End Class
