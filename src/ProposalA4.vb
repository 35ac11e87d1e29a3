Option Strict Off
Option Explicit On
''' <summary>
''' Reports > Proposal (AU, A4) for the current job. For now only the window; the report itself is still to be written.
''' </summary>
Friend Class ProposalA4
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        Me.Text = "Proposal"
        Me.ClientSize = New System.Drawing.Size(753, 508)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "ProposalA4"
    End Sub
End Class
