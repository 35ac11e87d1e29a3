Option Strict Off
Option Explicit On
''' <summary>
''' DataSources > Convert DataSource: importing another file into a data source (with
''' DefineDataRelationships). For now only the window; the conversion is still to be written.
''' </summary>
Friend Class ConvertTables
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        Me.Text = "Convert DataSource"
        Me.ClientSize = New System.Drawing.Size(400, 200)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "ConvertTables"
    End Sub
End Class
