' Stand-in for the Windows user32 functions the code declared (GetDesktopWindow, GetWindowRect,
' ShowWindow, SendMessageA as SendMessageStr), which do not exist under Mono. Same names and
' arguments, done with WinForms. Handles are Control.Handle.ToInt32 values; the desktop has its own.
Namespace Global.WinApi

    Public Module User32
        ''' <summary>The number GetDesktopWindow hands out for the desktop (the screen).</summary>
        Private Const DesktopHandle As Integer = &H10010
        Private Const CB_SHOWDROPDOWN As Integer = &H14F

        Public Function GetDesktopWindow() As Integer
            Return DesktopHandle
        End Function

        ''' <summary>Fills the Left/Top/Right/Bottom fields of the caller's RECT structure with the window's
        ''' screen rectangle (the desktop: the primary screen). Returns 0 for an unknown handle.</summary>
        Public Function GetWindowRect(Of T)(ByVal hwnd As Integer, ByRef rectangle As T) As Integer
            Dim bounds As Rectangle
            If hwnd = DesktopHandle Then
                bounds = Screen.PrimaryScreen.Bounds
            Else
                Dim c As Control = Control.FromHandle(New IntPtr(hwnd))
                If c Is Nothing Then Return 0
                bounds = If(c.Parent Is Nothing, c.Bounds, c.Parent.RectangleToScreen(c.Bounds))
            End If
            Dim boxed As ValueType = CType(CObj(rectangle), ValueType)
            boxed.GetType().GetField("Left").SetValue(boxed, bounds.Left)
            boxed.GetType().GetField("Top").SetValue(boxed, bounds.Top)
            boxed.GetType().GetField("Right").SetValue(boxed, bounds.Right)
            boxed.GetType().GetField("Bottom").SetValue(boxed, bounds.Bottom)
            rectangle = DirectCast(CObj(boxed), T)
            Return 1
        End Function

        ''' <summary>Hides (0), shows normally and activates (1 SW_SHOWNORMAL, 5 SW_SHOW, 9 SW_RESTORE,
        ''' 10 SW_SHOWDEFAULT), minimizes (2) or maximizes (3) the form or control. Returns nonzero
        ''' if it was visible before.</summary>
        Public Function ShowWindow(ByVal hwnd As Integer, ByVal nCmdShow As Integer) As Integer
            Dim c As Control = Control.FromHandle(New IntPtr(hwnd))
            If c Is Nothing Then Return 0
            Dim wasVisible As Integer = If(c.Visible, 1, 0)
            Dim f As Form = TryCast(c, Form)
            Select Case nCmdShow
                Case 0
                    c.Hide()
                Case 2, 3
                    c.Show()
                    If f IsNot Nothing Then f.WindowState = If(nCmdShow = 2, FormWindowState.Minimized, FormWindowState.Maximized)
                Case Else
                    c.Show()
                    If f IsNot Nothing Then
                        If (nCmdShow = 1 OrElse nCmdShow = 9 OrElse nCmdShow = 10) AndAlso f.WindowState = FormWindowState.Minimized Then f.WindowState = FormWindowState.Normal
                        f.Activate()
                    End If
                    c.BringToFront()
            End Select
            Return wasVisible
        End Function

        ''' <summary>SendMessageA with a string lParam. Only CB_SHOWDROPDOWN is known: it opens (wParam
        ''' nonzero) or closes the combo box's list. Other messages do nothing and return 0.</summary>
        Public Function SendMessageStr(ByVal hwin As Integer, ByVal wMsq As Integer, ByVal wParam As Integer, ByVal lParam As String) As Integer
            Dim combo As ComboBox = TryCast(Control.FromHandle(New IntPtr(hwin)), ComboBox)
            If wMsq = CB_SHOWDROPDOWN AndAlso combo IsNot Nothing Then
                combo.DroppedDown = (wParam <> 0)
                Return 1
            End If
            Return 0
        End Function
    End Module

End Namespace
