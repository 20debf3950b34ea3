Public NotInheritable Class AboutForm

    Private Sub AboutForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With My.Application.Info
            Me.Text = "Tentang " & .ProductName
            LabelProductName.Text = .ProductName
            LabelVersion.Text = "Versi " & .Version.ToString
            LabelCopyright.Text = .Copyright
            TextBoxDescription.Text = .Description
        End With
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
