Public Class FormWatermarkTexte
    Private Sub FormWatermarkTexte_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Libellé du formulaire
        Me.Text = lang(6) & " " & lang(27)

        Label_mode.Text = lang(6)
        Label_texte.Text = lang(27)

        'Choix du texte
        ComboBox_mode.Items.Clear()
        For i = 0 To Lang_Watermark_Text_Mode.Length - 1
            ComboBox_mode.Items.Add(Lang_Watermark_Text_Mode(i))
        Next
        With My.Settings
            ' Setting SelectedIndex throws if the saved mode is not below the item count, so the
            ' saved value must fit Lang_Watermark_Text_Mode.
            ComboBox_mode.SelectedIndex = .Filigrane_Texte_mode

            'Texte
            TextBox_watermark.Text = .Filigrane_Texte
        End With

    End Sub

    Private Sub Button_valider_Click(sender As Object, e As EventArgs) Handles Button_valider.Click

        Dim p_couleur As String = ""

        'Message d'attente
        Button_valider.Enabled = False
        Cursor = Cursors.WaitCursor

        'Sauvegarde du paramétrage
        With My.Settings
            ' The text also names the thumbnail file: text "Logo" with mode 2 gives
            ' Repertoire_logo & "Logo2.png", and "a/b" gives "a_b2.png" (Nom_fichier_valide).
            .Filigrane_Texte = TextBox_watermark.Text
            .b_filigrane45 = False
            ' With nothing selected this is -1, which matches no case below.
            .Filigrane_Texte_mode = ComboBox_mode.SelectedIndex
            .Save()

            ' Modes 0 and 1, and any index without a case, pass an empty colour.
            Select Case .Filigrane_Texte_mode
                Case 0
                    p_couleur = ""
                Case 1
                    p_couleur = ""
                Case 2
                    p_couleur = "White"
                Case 3
                    p_couleur = "Red"
                Case 4
                    p_couleur = "Blue"
                Case 5
                    p_couleur = "Yellow"
                Case 6
                    p_couleur = "Green"
            End Select

            'Compositions d'images
            Create_image(Repertoire_logo, Repertoire_tmp, My.Settings.Filigrane_Texte, "Arial", .Filigrane_Texte_mode, p_couleur)

            'Affichage du watermark
            FormPrincipal.Afficher_Miniature_filigrane(Repertoire_logo & Nom_fichier_valide(My.Settings.Filigrane_Texte) & .Filigrane_Texte_mode & ".png")

        End With

        'Libère le curseur
        Cursor = Cursors.Arrow

        'Fermeture du formulaire
        Me.Close()
    End Sub
End Class
