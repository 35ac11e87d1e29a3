Option Strict Off
Option Explicit On
''' <summary>
''' Reports > Proposal (UK) for the current job: Proposal's report (the countries differ only in the printed layout).
''' </summary>
Friend Class ProposalUK
    Inherits Proposal

    Public Sub New()
        MyBase.New()
        Me.Text = "Proposal"
        Me.ClientSize = New System.Drawing.Size(753, 508)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "ProposalUK"
    End Sub
End Class
