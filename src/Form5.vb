Option Strict Off
Option Explicit On
''' <summary>
''' Reports > Assembly Materials List for the current job. For now only the window; the report itself is still to be written.
''' </summary>
Friend Class Form5
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        Me.Text = "Assembly Materials List"
        Me.ClientSize = New System.Drawing.Size(753, 508)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Form5"
    End Sub
End Class
