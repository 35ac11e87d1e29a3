Option Strict Off
Option Explicit On
''' <summary>
''' About box (Help > About ZalveNex and a click on the copyright label): the copyright line and
''' a Close button. It is shown modeless.
''' </summary>
Friend Class CopyrightForm
    Inherits System.Windows.Forms.Form

    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Command1 As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Command1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.Text = "About ZalveNex"
        Me.ClientSize = New System.Drawing.Size(360, 150)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CopyrightForm"
        Me.Label1.Text = "ZalveNex Estimating Lite"
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Location = New System.Drawing.Point(10, 15)
        Me.Label1.Size = New System.Drawing.Size(340, 25)
        Me.Label1.Name = "Label1"
        Me.Label2.Text = " Copyright © 2008 - 2011 All rights reserved."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.Location = New System.Drawing.Point(10, 50)
        Me.Label2.Size = New System.Drawing.Size(340, 25)
        Me.Label2.Name = "Label2"
        Me.Command1.Text = "Close"
        Me.Command1.Location = New System.Drawing.Point(140, 100)
        Me.Command1.Size = New System.Drawing.Size(80, 30)
        Me.Command1.TabIndex = 0
        Me.Command1.Name = "Command1"
        Me.CancelButton = Me.Command1
        Me.Controls.Add(Label1)
        Me.Controls.Add(Label2)
        Me.Controls.Add(Command1)
        Me.ResumeLayout(False)
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Me.Close()
    End Sub
End Class
