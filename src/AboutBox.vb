''' <summary>
''' Help > About: the product name and version.
''' </summary>
Public Class AboutBox

    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The title and labels are filled at load time from the running application, so they
        ' follow the assembly's product name and version.
        Me.Text = "About " & Application.ProductName
        LabelProductName.Text = Application.ProductName
        ' ToString prints every component the version defines.
        LabelVersion.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub
End Class
