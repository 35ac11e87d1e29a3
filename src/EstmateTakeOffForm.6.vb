Option Strict Off
Option Explicit On
Partial Friend Class EstmateTakeOffForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Add Section (menu and button): asks the section's name and adds the section to the estimate
    ''' (EstSecForm.add_section), which then shows in the section window. returnflag 2 brings its
    ''' Return To Estimate back to this window.
    ''' </summary>
    Private Sub mnuAddSec_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAddSec.Click, AddSecButton.Click
        stra = Trim(InputBox("Enter The Name Of The New Section", "Add Section"))
        If stra = "" Then Exit Sub
        returnflag = 2
        EstSecForm.add_section(MSHFlexGrid2, stra)
    End Sub

    ''' <summary>
    ''' Insert Assembly (menu and button): the stored assemblies are listed in AssemblyCombo, shown
    ''' in place of the two buttons; picking one inserts it (AssemblyCombo_SelectedIndexChanged).
    ''' </summary>
    Private Sub mnuInsertassembly_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertassembly.Click, AssemblyButton.Click
        EstAssemblyDetail.list_assemblies(AssemblyCombo)
        AssemblyButton.Visible = False
        AddSecButton.Visible = False
        Frame2(1).Visible = True
        AssemblyCombo.Enabled = True
        AssemblyCombo.Visible = True
        AssemblyCombo.Focus()
    End Sub
End Class
