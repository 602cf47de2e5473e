''' <summary>
''' Fills the about window on load, taking the title and description from lang and the product name
''' and version from the assembly info; OK closes it.
''' </summary>
Public Class AboutBox

    Private Sub AboutBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Titre, nom, version et description dans la langue choisie
        Me.Text = lang(24)
        Label_Produit.Text = My.Application.Info.ProductName
        Label_Version.Text = "Version " & My.Application.Info.Version.ToString
        Label_Description.Text = lang(25)
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        Me.Close()
    End Sub

End Class
