Option Strict Off
Option Explicit On
''' <summary>
''' Reports > Assembly Report (UK) for the current job: Form7's report (the countries differ only in the printed layout).
''' </summary>
Friend Class Form7UK
    Inherits Form7

    Public Sub New()
        MyBase.New()
        Me.Text = "Assembly Report"
        Me.ClientSize = New System.Drawing.Size(753, 508)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Form7UK"
    End Sub
End Class
