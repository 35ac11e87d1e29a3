Option Strict Off
Option Explicit On
Partial Friend Class EstimateViewEditForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The assembly list (Frame2(0)) lies over the Insert Assembly button; it shows only while an
    ''' assembly is being picked.
    ''' </summary>
    Private Sub hide_assembly_list(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Frame2(0).Visible = False
    End Sub

    ''' <summary>
    ''' Add Section (menus and button): asks the section's name and adds the section to the estimate
    ''' (EstSecForm.add_section), which then shows in the section window. returnflag 0 brings its
    ''' Return To Estimate back to this window.
    ''' </summary>
    Private Sub mnuAddSec_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAddSec.Click, AddSecButton.Click, ToolStripMenuItem5.Click
        stra = Trim(InputBox("Enter The Name Of The New Section", "Add Section"))
        If stra = "" Then Exit Sub
        returnflag = 0
        EstSecForm.add_section(MSHFlexGrid2, stra)
    End Sub

    ''' <summary>
    ''' Insert Assembly (menus and button): the stored assemblies are listed in AssemblyCombo, shown
    ''' in place of the two buttons; picking one inserts it (AssemblyCombo_SelectedIndexChanged).
    ''' </summary>
    Private Sub mnuInsertAssembly_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInsertAssembly.Click, AssemblyButton.Click, ToolStripMenuItem4.Click
        EstAssemblyDetail.list_assemblies(AssemblyCombo)
        AssemblyButton.Visible = False
        AddSecButton.Visible = False
        Frame2(0).Visible = True
        AssemblyCombo.Visible = True
        AssemblyCombo.Focus()
    End Sub

    ''' <summary>
    ''' The picked assembly goes into the estimate as the take-off window's AssemblyCombo does it
    ''' (EstAssemblyDetail.insert_assembly), and the two buttons come back.
    ''' </summary>
    Private Sub AssemblyCombo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AssemblyCombo.SelectedIndexChanged
        stra = Trim(AssemblyCombo.Text)
        If stra = "" Then Exit Sub
        AssemblyCombo.Visible = False
        Frame2(0).Visible = False
        AssemblyButton.Visible = True
        AddSecButton.Visible = True
        returnflag = 0
        EstAssemblyDetail.insert_assembly(MSHFlexGrid2, stra)
    End Sub
End Class
