Option Strict Off
Option Explicit On
''' <summary>
''' Reports > Proposal (UK) for the current job. For now only the window; the report itself is still to be written.
''' </summary>
Friend Class ProposalUK
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        Me.Text = "Proposal"
        Me.ClientSize = New System.Drawing.Size(753, 508)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "ProposalUK"
    End Sub
End Class
