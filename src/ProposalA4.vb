Option Strict Off
Option Explicit On
''' <summary>
''' Reports > Proposal (AU, A4) for the current job: Proposal's report (the countries differ only in the printed layout).
''' </summary>
Friend Class ProposalA4
    Inherits Proposal

    Public Sub New()
        MyBase.New()
        Me.Text = "Proposal"
        Me.ClientSize = New System.Drawing.Size(753, 508)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "ProposalA4"
    End Sub
End Class
