Option Strict Off
Option Explicit On
''' <summary>
''' Reports > Section Report (UK) for the current job. For now only the window; the report itself is still to be written.
''' </summary>
Friend Class Form6UK
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        Me.Text = "Section Report"
        Me.ClientSize = New System.Drawing.Size(753, 508)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Form6UK"
    End Sub
End Class
