Option Strict Off
Option Explicit On
''' <summary>
''' Value box for the group changes in TV3/TreeView2form. str4 picks the mode: "MarkUp" sets
''' txtMUvaluee, "MatPricing" sets txtMCvaluee and MathOp ("ADD" or "SUB"), "Taxes" sets
''' txtTaxvaluee (all percent). OK leaves cancelled False; Cancel or closing the box sets it True.
''' </summary>
Friend Class GroupModificationForm
    Inherits System.Windows.Forms.Form

    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txtValue As System.Windows.Forms.TextBox
    Public WithEvents optAdd As System.Windows.Forms.RadioButton
    Public WithEvents optSubtract As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Command1 is the OK button and Command2 is the Cancel button.
    ''' </summary>
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtValue = New System.Windows.Forms.TextBox
        Me.optAdd = New System.Windows.Forms.RadioButton
        Me.optSubtract = New System.Windows.Forms.RadioButton
        Me.Command1 = New System.Windows.Forms.Button
        Me.Command2 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.Text = "Group Modification"
        Me.ClientSize = New System.Drawing.Size(300, 170)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GroupModificationForm"
        Me.Label1.Location = New System.Drawing.Point(15, 15)
        Me.Label1.Size = New System.Drawing.Size(270, 20)
        Me.Label1.Name = "Label1"
        Me.txtValue.Location = New System.Drawing.Point(15, 40)
        Me.txtValue.Size = New System.Drawing.Size(100, 20)
        Me.txtValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtValue.TabIndex = 0
        Me.txtValue.Name = "txtValue"
        Me.optAdd.Text = "Increase"
        Me.optAdd.Location = New System.Drawing.Point(140, 38)
        Me.optAdd.Size = New System.Drawing.Size(140, 20)
        ' Increase starts checked, so a user who never touches the options gets MathOp "ADD". Both
        ' buttons sit directly on the form, so checking one unchecks the other.
        Me.optAdd.Checked = True
        Me.optAdd.TabIndex = 1
        Me.optAdd.Name = "optAdd"
        Me.optSubtract.Text = "Decrease"
        Me.optSubtract.Location = New System.Drawing.Point(140, 62)
        Me.optSubtract.Size = New System.Drawing.Size(140, 20)
        Me.optSubtract.TabIndex = 2
        Me.optSubtract.Name = "optSubtract"
        Me.Command1.Text = "OK"
        Me.Command1.Location = New System.Drawing.Point(60, 120)
        Me.Command1.Size = New System.Drawing.Size(80, 30)
        Me.Command1.TabIndex = 3
        Me.Command1.Name = "Command1"
        Me.Command2.Text = "Cancel"
        Me.Command2.Location = New System.Drawing.Point(160, 120)
        Me.Command2.Size = New System.Drawing.Size(80, 30)
        Me.Command2.TabIndex = 4
        Me.Command2.Name = "Command2"
        ' Enter clicks OK. Esc clicks Cancel and runs Command2_Click, which leaves cancelled True.
        Me.AcceptButton = Me.Command1
        Me.CancelButton = Me.Command2
        Me.Controls.Add(Label1)
        Me.Controls.Add(txtValue)
        Me.Controls.Add(optAdd)
        Me.Controls.Add(optSubtract)
        Me.Controls.Add(Command1)
        Me.Controls.Add(Command2)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ''' <summary>
    ''' This runs every time the box is shown and reads str4 at that moment, so the caller must set
    ''' str4 before showing the box.
    ''' </summary>
    Private Sub GroupModificationForm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        ' Only OK clears the flag, so closing the box any other way counts as cancelled.
        cancelled = True
        ' Only material pricing offers a direction. The other modes leave MathOp as it was.
        optAdd.Visible = (str4 = "MatPricing")
        optSubtract.Visible = (str4 = "MatPricing")
        If str4 = "MarkUp" Then
            Me.Text = "Modify Mark-Up"
            Label1.Text = "Enter the Mark-Up (%)"
        ElseIf str4 = "MatPricing" Then
            Me.Text = "Modify Material Costs"
            Label1.Text = "Change the Material Costs by (%)"
        Else
            ' Any str4 other than "MarkUp" or "MatPricing", including "", gets the Taxes wording
            ' here, and OK stores it into txtTaxvaluee.
            Me.Text = "Modify Taxes"
            Label1.Text = "Enter the Tax Rate (%)"
        End If
        ' The box is cleared on every showing, so a value typed earlier is never offered again.
        txtValue.Text = ""
        txtValue.Focus()
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' This check keeps CDbl from throwing. On bad input the box stays open and cancelled stays
        ' True, so "abc" is refused while "12.5" stores 12.5.
        If Not IsNumeric(txtValue.Text) Then
            MsgBox("Please enter a number.", MsgBoxStyle.OkOnly, "ZalveNex")
            Exit Sub
        End If
        ' Only the value of the current mode is written. The other two globals keep whatever they
        ' held before.
        If str4 = "MarkUp" Then
            txtMUvaluee = CDbl(txtValue.Text)
        ElseIf str4 = "MatPricing" Then
            txtMCvaluee = CDbl(txtValue.Text)
            If optAdd.Checked Then MathOp = "ADD" Else MathOp = "SUB"
        Else
            txtTaxvaluee = CDbl(txtValue.Text)
        End If
        ' The flag is cleared only after the value is stored, so a caller that sees False knows
        ' the value was written during this showing.
        cancelled = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel writes none of the value globals or MathOp.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        cancelled = True
        Me.Close()
    End Sub
End Class
