Option Strict Off
Option Explicit On
''' <summary>
''' Grid of the materials of an assembly inserted into an estimate (EstAssemblyDetail rows of
''' EAId). TV2EstAssembly adds its picks to MSHFlexGrid2. For now only the window and the grid;
''' the editing is still to be written.
''' </summary>
Friend Class EstAssemblyDetail
    Inherits System.Windows.Forms.Form

    Public WithEvents MSHFlexGrid2 As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid

    Public Sub New()
        MyBase.New()
        Me.MSHFlexGrid2 = New AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
        Me.SuspendLayout()
        Me.Text = "Estimate Assembly Detail"
        Me.ClientSize = New System.Drawing.Size(800, 400)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "EstAssemblyDetail"
        Me.MSHFlexGrid2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MSHFlexGrid2.Name = "MSHFlexGrid2"
        Me.Controls.Add(MSHFlexGrid2)
        Me.ResumeLayout(False)
    End Sub
End Class
