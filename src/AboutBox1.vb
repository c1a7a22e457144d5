''' <summary>
''' Shows the product name, version, company and copyright from the assembly.
''' </summary>
Public Class AboutBox1

    ''' <summary>
    ''' Fills the title and labels on each load from the assembly attributes, so editing those
    ''' attributes changes the window's text.
    ''' </summary>
    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Application.Info.Title
        Me.lblProductName.Text = My.Application.Info.ProductName
        Me.lblVersion.Text = "Version " & My.Application.Info.Version.ToString
        Me.lblCompanyName.Text = My.Application.Info.CompanyName
        Me.lblCopyright.Text = My.Application.Info.Copyright
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
