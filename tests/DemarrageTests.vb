Imports System.IO
Imports ImagesMixer

Public Class DemarrageTests

    <Fact>
    Public Sub Demarrage_cree_les_dossiers_et_traduit()
        Fenetre.Executer(
            Sub(f)
                ' The second lambda passed to Executer blanks OutputDir, and this lambda expects
                ' the folder to end up under My Pictures\ImagesMixer.
                Dim dossier = ImagesMixer.My.Settings.OutputDir
                ' The expected value ends with a directory separator, so the loop below can append
                ' subfolder names with plain concatenation instead of Path.Combine.
                Assert.Equal(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyPictures), "ImagesMixer") & Path.DirectorySeparatorChar, dossier)
                For Each d In {"out", "gif", "tmp", "Filters", "Logo"}
                    Assert.True(Directory.Exists(dossier & d), d)
                Next
                Assert.NotEmpty(Directory.GetFiles(dossier & "Filters", "*.png"))
                Assert.NotEmpty(Directory.GetFiles(dossier & "Logo", "*.png"))
                ' Any OS language starting with "fr" (for example "fr-CA") expects French.
                ' Everything else (for example "de") expects English.
                Dim langue = If(GetOSLanguage().StartsWith("fr"), "fr", "en")
                Assert.Equal(langue, ImagesMixer.My.Settings.Choix_lang)
                Assert.Equal(If(langue = "fr", "Lancer le traitement", "Start processing"), f.Button_Mixer.Text)
                Assert.Equal(lang(20), f.ToolStripStatusLabel_nb.Text)
            End Sub,
            Sub() ImagesMixer.My.Settings.OutputDir = "")
    End Sub

    <Fact>
    Public Sub Trentieme_demarrage_remet_le_compteur_a_zero()
        Fenetre.Executer(
            Sub(f) Assert.Equal(0, ImagesMixer.My.Settings.Nb_Don),
            Sub()
                ImagesMixer.My.Settings.Nb_Don = 30
                ' Sous Mono, l'ouverture de la page d'aide se solde par un message
                Fenetre.Repondre(DialogResult.OK)
            End Sub)
        ' Reload re-reads the persisted settings, so the next check sees the saved value, 1,
        ' rather than the 0 held in memory.
        ImagesMixer.My.Settings.Reload()
        Assert.Equal(1, ImagesMixer.My.Settings.Nb_Don)
    End Sub

    <Fact>
    Public Sub APropos_affiche_nom_version_description()
        Fenetre.Executer(
            Sub(f)
                f.Menu_Aide_Apropos.PerformClick()
                ' DoEvents processes the messages queued by the click before the form's visibility
                ' is checked.
                Application.DoEvents()
                Dim a = ImagesMixer.My.MyProject.Forms.AboutBox
                Assert.True(a.Visible)
                Assert.Equal(lang(24), a.Text)
                Assert.Equal("ImagesMixer", a.Label_Produit.Text)
                ' Contains is used instead of Equal because the label may hold text around the
                ' version number.
                Assert.Contains(ImagesMixer.My.Application.Info.Version.ToString, a.Label_Version.Text)
                Assert.Equal(lang(25), a.Label_Description.Text)
                a.Button_OK.PerformClick()
                Application.DoEvents()
                Assert.False(a.Visible)
            End Sub)
    End Sub

End Class
