Option Strict Off
Option Explicit On
''' <summary>
''' Reports > Assembly Report (ZA) for the current job. For now only the window; the report itself is still to be written.
''' </summary>
Friend Class Form7ZA
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        Me.Text = "Assembly Report"
        Me.ClientSize = New System.Drawing.Size(753, 508)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Form7ZA"
    End Sub
End Class
