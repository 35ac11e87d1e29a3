Option Strict Off
Option Explicit On
''' <summary>
''' Help viewer. The caller puts the topic file name (an .rtf in the program folder) in stra and
''' then calls Show; Show reads stra at once, every time, since stra is reused right after.
''' </summary>
Friend Class HelpForm
    Inherits System.Windows.Forms.Form

    Public WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Public WithEvents Command1 As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.Command1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.Text = "ZalveNex Help"
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "HelpForm"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.TabIndex = 1
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.Command1.Text = "Close"
        Me.Command1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Command1.Size = New System.Drawing.Size(640, 30)
        Me.Command1.TabIndex = 0
        Me.Command1.Name = "Command1"
        Me.CancelButton = Me.Command1
        Me.Controls.Add(RichTextBox1)
        Me.Controls.Add(Command1)
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Form.Show does nothing on a form that is already shown, so this Show loads the topic
    ''' named in stra before showing the form and bringing it forward.
    ''' </summary>
    Public Shadows Sub Show()
        Dim topic As String
        topic = stra
        MyBase.Show()
        load_topic(topic)
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Loads the .rtf file from the program folder; a missing or unreadable file shows a message
    ''' in the box instead.
    ''' </summary>
    Public Sub load_topic(ByVal topic As String)
        Dim path As String
        path = System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, Trim(topic))
        Me.Text = "ZalveNex Help - " & Trim(topic)
        Try
            ' Callers spell some names in other case ("Datasources.RTF"), so the folder is also
            ' searched without regard to case.
            If Not System.IO.File.Exists(path) Then
                For Each f As String In System.IO.Directory.GetFiles(System.Windows.Forms.Application.StartupPath)
                    If StrComp(System.IO.Path.GetFileName(f), Trim(topic), CompareMethod.Text) = 0 Then path = f
                Next
            End If
            If System.IO.File.Exists(path) Then
                RichTextBox1.LoadFile(path, System.Windows.Forms.RichTextBoxStreamType.RichText)
            Else
                RichTextBox1.Text = "The help file " & Trim(topic) & " was not found in " & System.Windows.Forms.Application.StartupPath & "."
            End If
        Catch ex As Exception
            RichTextBox1.Text = "The help file " & Trim(topic) & " could not be read: " & ex.Message
        End Try
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Me.Close()
    End Sub
End Class
