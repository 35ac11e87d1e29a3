Option Strict Off
Option Explicit On
''' <summary>
''' Reports > Proposal asks the payment terms first: OK puts the text in strc (EstimateInfo
''' terms, 50 characters); Cancel leaves strc blank, which makes the caller abort.
''' </summary>
Friend Class PaymentTerms
    Inherits System.Windows.Forms.Form

    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txtTerms As System.Windows.Forms.TextBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button

    ''' <summary>
    ''' Builds the dialog in code: a fixed box without maximize or minimize, the prompt, the terms
    ''' box and OK/Cancel, placed between SuspendLayout and ResumeLayout so layout runs once.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtTerms = New System.Windows.Forms.TextBox
        Me.Command1 = New System.Windows.Forms.Button
        Me.Command2 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.Text = "Payment Terms"
        Me.ClientSize = New System.Drawing.Size(360, 130)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PaymentTerms"
        Me.Label1.Text = "Enter the Payment Terms for the Proposal"
        Me.Label1.Location = New System.Drawing.Point(15, 15)
        Me.Label1.Size = New System.Drawing.Size(330, 20)
        Me.Label1.Name = "Label1"
        Me.txtTerms.Location = New System.Drawing.Point(15, 40)
        Me.txtTerms.Size = New System.Drawing.Size(330, 20)
        ' Caps typed and pasted text, so what reaches strc never exceeds the terms column.
        Me.txtTerms.MaxLength = 50
        Me.txtTerms.TabIndex = 0
        Me.txtTerms.Name = "txtTerms"
        Me.Command1.Text = "OK"
        Me.Command1.Location = New System.Drawing.Point(90, 85)
        Me.Command1.Size = New System.Drawing.Size(80, 30)
        Me.Command1.TabIndex = 1
        Me.Command1.Name = "Command1"
        Me.Command2.Text = "Cancel"
        Me.Command2.Location = New System.Drawing.Point(190, 85)
        Me.Command2.Size = New System.Drawing.Size(80, 30)
        Me.Command2.TabIndex = 2
        Me.Command2.Name = "Command2"
        ' Enter runs Command1_Click, so blank input is still rejected; Esc clicks Command2, which
        ' clears strc.
        Me.AcceptButton = Me.Command1
        Me.CancelButton = Me.Command2
        Me.Controls.Add(Label1)
        Me.Controls.Add(txtTerms)
        Me.Controls.Add(Command1)
        Me.Controls.Add(Command2)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Private Sub PaymentTerms_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' strc is shared scratch text, so it is cleared first; only OK fills it.
        If Me.Visible Then
            strc = ""
            txtTerms.Focus()
        End If
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' Blank or spaces-only text, such as "   ", trims to "" and keeps the dialog open with
        ' strc still empty.
        If Trim(txtTerms.Text) = "" Then
            MsgBox("Please enter the Payment Terms.", MsgBoxStyle.OkOnly, "ZalveNex")
            Exit Sub
        End If
        ' Stores the trimmed text, so "  Net 30 " reaches the caller as "Net 30".
        strc = Trim(txtTerms.Text)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closing with the title-bar button runs neither handler, so strc keeps the blank set on show
    ''' and the caller also treats it as Cancel.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        strc = ""
        Me.Close()
    End Sub
End Class
