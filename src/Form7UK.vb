Option Strict Off
Option Explicit On
''' <summary>
''' Reports > Assembly Report (UK) for the current job. For now only the window; the report itself is still to be written.
''' </summary>
Friend Class Form7UK
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        Me.Text = "Assembly Report"
        Me.ClientSize = New System.Drawing.Size(753, 508)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Form7UK"
    End Sub
End Class
