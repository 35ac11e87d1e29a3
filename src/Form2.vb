' Dialog for entering an hourly rate, where the shared form_id picks which of four shared
' labor-rate variables it edits. Load pre-fills the box from the chosen variable, KeyPress filters
' keystrokes, and the button handler validates, formats as currency, stores the value and closes.
' The resize handlers restore the starting size after every drag, so the window keeps its size.
Option Strict Off
Option Explicit On
Friend Class Form2
	Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' Non-numeric text beeps and keeps the dialog open, so nothing is stored until the box holds a
    ''' number.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click

        If Not IsNumeric(txtHrlyRate.Text) Then
            Beep()
            txtHrlyRate.Focus()
            Exit Sub
        End If
        ' For example, 12.5 becomes a two-decimal currency string in the current culture, and CDbl
        ' reads that string back as a number.
        txtHrlyRate.Text = FormatCurrency(txtHrlyRate.Text, 2)
        ' The rate is also left in stra, where Specify A Tax Rate reads it.
        stra = CStr(CDbl(txtHrlyRate.Text))

        ' Only the variable matching form_id is written; any other form_id just closes the dialog
        ' without storing a rate.
        If form_id = 1 Then

            labor_rate = CDbl(txtHrlyRate.Text)

        End If

        If form_id = 2 Then

            asm_labor_rate = CDbl(txtHrlyRate.Text)

        End If
        If form_id = 3 Then

            est_asm_labor_rate = CDbl(txtHrlyRate.Text)
        End If

        If form_id = 4 Then

            sec_labor_rate = CDbl(txtHrlyRate.Text)

        End If

        Me.Close()

    End Sub


    Private Sub Command1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Enter
        Command1.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
    End Sub

    Private Sub Command1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Leave
        Command1.BackColor = System.Drawing.SystemColors.Control
    End Sub

    ''' <summary>
    ''' The button starts disabled and is enabled once the text box gets focus or Enter is pressed;
    ''' an empty stored rate leaves the box's design-time text.
    ''' </summary>
    Private Sub Form2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Command1.Enabled = False

        If form_id = 1 Then
            If labor_rate <> "" Then

                txtHrlyRate.Text = labor_rate

            End If

        End If

        If form_id = 2 Then
            If asm_labor_rate <> "" Then

                txtHrlyRate.Text = asm_labor_rate

            End If

        End If
        If form_id = 3 Then
            If est_asm_labor_rate <> "" Then

                txtHrlyRate.Text = est_asm_labor_rate

            End If

        End If

        If form_id = 4 Then
            If sec_labor_rate <> "" Then

                txtHrlyRate.Text = sec_labor_rate

            End If

        End If

    End Sub

    Private Sub txtHrlyRate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHrlyRate.TextChanged
        ' Clearing the box turns it into "0", which raises this event again with a non-empty
        ' value.
        If txtHrlyRate.Text = "" Then
            txtHrlyRate.Text = "0"
        End If

        ' For a zero value the caret moves to the end, so typing continues after the zero.
        If IsNumeric(txtHrlyRate.Text) AndAlso CDbl(txtHrlyRate.Text) = 0 Then
            intx = Len(txtHrlyRate.Text)
            txtHrlyRate.SelectionStart = intx
        End If


    End Sub

    ''' <summary>
    ''' The whole current text is selected so the first keystroke replaces it.
    ''' </summary>
    Private Sub txtHrlyRate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHrlyRate.Enter
        txtHrlyRate.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFF80)
        intx = Len(txtHrlyRate.Text)

        txtHrlyRate.SelectionLength = intx

        Command1.Enabled = True

    End Sub

    Private Sub txtHrlyRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHrlyRate.KeyPress
        Dim decimal_separator, key_str As String
        Dim KeyAscii As Short
        decimal_separator = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        key_str = eventArgs.KeyChar
        KeyAscii = Asc(eventArgs.KeyChar)

        stra = Chr(KeyAscii)
        ' Enter, Backspace, Escape, the culture's decimal separator, the minus sign and digits
        ' pass; any other key becomes 0 and beeps.
        If KeyAscii <> 13 And KeyAscii <> 8 And KeyAscii <> 27 Then
            If key_str <> decimal_separator Then
                If KeyAscii <> 45 Then
                    If Not IsNumeric(Chr(KeyAscii)) Then
                        KeyAscii = 0
                        Beep()
                    End If
                End If
            End If
        End If


        ' Enter moves focus to the button rather than submitting the rate directly.
        If KeyAscii = 13 Then
            Command1.Enabled = True
            Command1.Focus()
        End If


        ' A zero key is marked handled, so the TextBox never inserts the rejected character.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtHrlyRate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHrlyRate.Leave
        txtHrlyRate.BackColor = System.Drawing.SystemColors.Window
    End Sub

    Private Sub Form2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

    End Sub

    ''' <summary>
    ''' The size saved here is put back at ResizeEnd, which undoes the user's resize.
    ''' </summary>
    Private Sub Form2_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeBegin
        sizee = Me.Size
    End Sub

    Private Sub Form2_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd
        Me.Size = sizee
    End Sub
End Class
