Option Strict Off
Option Explicit On
''' <summary>
''' Reports > Section Report (UK) for the current job: Form6's report (the countries differ only in the printed layout).
''' </summary>
Friend Class Form6UK
    Inherits Form6

    Public Sub New()
        MyBase.New()
        Me.Text = "Section Report"
        Me.ClientSize = New System.Drawing.Size(753, 508)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Form6UK"
    End Sub
End Class
