''' <summary>
''' Fills an about dialog's caption and labels on load from the application's product name, version
''' and description, and closes the dialog when its OK button is clicked.
''' </summary>
Public NotInheritable Class AboutBoxt

    Private Sub AboutBoxt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Name, version and description come from the assembly's attributes.
        Me.Text = "About " & My.Application.Info.ProductName
        Me.lblProductName.Text = My.Application.Info.ProductName
        Me.lblVersion.Text = "Version " & My.Application.Info.Version.ToString
        Me.lblDescription.Text = My.Application.Info.Description
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
