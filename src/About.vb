Public Class About

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The texts come from the assembly attributes set in the project file.
        Me.Text = "About " & My.Application.Info.Title
        lbl_Title.Text = My.Application.Info.Title
        lbl_Version.Text = "Version " & My.Application.Info.Version.ToString
        lbl_Company.Text = My.Application.Info.CompanyName
        lbl_Copyright.Text = My.Application.Info.Copyright
    End Sub
End Class
