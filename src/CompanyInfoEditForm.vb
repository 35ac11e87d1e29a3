Option Strict Off
Option Explicit On
''' <summary>
''' File > Set Up > Company Info when CompanyInfo already has a row: the CompanyInformation form,
''' opened on that row, and Save writes it back.
''' </summary>
Friend Class CompanyInfoEditForm
    Inherits CompanyInformation

    Public Sub New()
        MyBase.New()
        Me.Text = "Edit Company Information"
        Me.Name = "CompanyInfoEditForm"
    End Sub
End Class
