Imports System.IO
Imports ImagesMixer

''' <summary>Les travaux de la fenêtre (2 à 8, 11, 13) et les règles sur lesquelles ils reposent.</summary>
Public Class FenetreTests

    ''' <summary>
    ''' Builds the arguments a file drop from the shell would carry: a DataObject in FileDrop format
    ''' holding the given paths, no key state, point 0,0, and Copy as both the allowed and the
    ''' chosen effect. The form's private DragDrop handlers can then be called directly through
    ''' reflection.
    ''' </summary>
    Private Shared Function Deposer(ParamArray chemins() As String) As DragEventArgs
        Return New DragEventArgs(New DataObject(DataFormats.FileDrop, chemins), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
    End Function

    <Fact>
    Public Sub Selection_images_compte_et_apercu()
        Fenetre.Executer(
            Sub(f)
                Dim images = Essais.Deux_images()
                Dim texte = Path.Combine(Path.GetDirectoryName(images(0)), "notes.txt")
                File.WriteAllText(texte, "pas une image")
                ' Lecture_images_seulement takes one String array, so the array is wrapped in an
                ' Object array; otherwise the ParamArray of Appeler would pass each path as a
                ' separate argument. The text file comes first, yet the label reads lang(40)
                ' followed by 2, so only the two images are kept. The preview takes the 300x200
                ' size of the PNG, the first image Deux_images creates.
                Fenetre.Appeler(f, "Lecture_images_seulement", New Object() {New String() {texte, images(0), images(1)}})
                Fenetre.Appeler(f, "Afficher_Premiere_Image_et_Filtre")
                Assert.Equal(lang(40) & "2", f.Label_Nb_Fich.Text)
                Assert.Equal(New Size(300, 200), f.PictureBox_image_traitement.BackgroundImage.Size)
                ' Un dossier déposé est lu avec ses sous-dossiers
                Dim sous = Directory.CreateDirectory(Path.Combine(Path.GetDirectoryName(images(0)), "sous")).FullName
                ' The folder now holds the PNG, the JPG, notes.txt, and this copy in a subfolder
                ' with an upper-case extension. A count of 3 shows that a dropped folder is walked
                ' with its subfolders, that the text file is skipped, and that extensions match
                ' whatever their case.
                File.Copy(images(1), Path.Combine(sous, "autre.JPG"))
                Fenetre.Appeler(f, "Button_Select_DragDrop", f.Button_Select, Deposer(Path.GetDirectoryName(images(0))))
                Assert.Equal(lang(40) & "3", f.Label_Nb_Fich.Text)
                ' Un fichier qui n'est pas une image n'est pas compté
                Fenetre.Appeler(f, "Button_Select_DragDrop", f.Button_Select, Deposer(texte))
                ' A new drop replaces the earlier selection rather than adding to it, so dropping
                ' only the text file brings the count from 3 down to 0.
                Assert.Equal(lang(40) & "0", f.Label_Nb_Fich.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Extensions_acceptees()
        ' Case is ignored (GIF, Png), and both the short and long JPEG and TIFF forms pass. Only
        ' the last extension counts, so a.png.bak fails, as do a name with no extension and WebP.
        For Each nom In {"a.bmp", "a.GIF", "a.jpe", "a.jpg", "a.jpeg", "a.jfif", "a.tif", "a.tiff", "a.Png", "a.tga"}
            Assert.True(Extention_OK(nom), nom)
        Next
        For Each nom In {"a.txt", "a", "a.png.bak", "a.webp"}
            Assert.False(Extention_OK(nom), nom)
        Next
    End Sub

    <Fact>
    Public Sub Filigrane_image_et_45_degres()
        Fenetre.Executer(
            Sub(f)
                Assert.False(f.TB_Opacity.Enabled)
                Dim logo = Path.Combine(Repertoire_logo, "logo.png")
                ' Dropping a logo stores its full path in img_Logo and enables the opacity and
                ' size sliders, which fresh settings leave disabled. The logo preview shows the
                ' 160x80 source image.
                Fenetre.Appeler(f, "PictureBox_Logo_DragDrop", f.PictureBox_Logo, Deposer(logo))
                Assert.Equal(logo, ImagesMixer.My.Settings.img_Logo)
                Assert.True(f.TB_Opacity.Enabled And f.TB_Taille.Enabled)
                Assert.Equal(New Size(160, 80), f.PictureBox_Logo.Image.Size)
                ' 45° : copie tournée par ImageMagick dans Logo_45
                f.CheckBox_45.Checked = True
                ' Setting Checked in code does not raise Click in Windows Forms, so the private
                ' handler is called right after it. With the box checked, img_Logo moves to a
                ' rotated copy written under OutputDir in Logo_45 with the same file name,
                ' expected square at 172x172 as ImageMagick measures it.
                Fenetre.Appeler(f, "CheckBox_45_Click", f.CheckBox_45, EventArgs.Empty)
                Dim tourne = ImagesMixer.My.Settings.img_Logo
                Assert.Equal(Path.Combine(ImagesMixer.My.Settings.OutputDir, "Logo_45", "logo.png"), tourne)
                Assert.Equal("172x172", ImagesMixer.ModuleImageMagick.Size_Image(tourne))
                ' décoché : retour au logo d'origine
                f.CheckBox_45.Checked = False
                Fenetre.Appeler(f, "CheckBox_45_Click", f.CheckBox_45, EventArgs.Empty)
                ' Unchecking points img_Logo back at the original file, not at the rotated copy,
                ' which is left in Logo_45.
                Assert.Equal(logo, ImagesMixer.My.Settings.img_Logo)
                ' la case Filigrane décochée remet la photo et bloque les curseurs
                f.CheckBox_Filigrane.Checked = False
                Fenetre.Appeler(f, "CheckBox_Filigrane_Click", f.CheckBox_Filigrane, EventArgs.Empty)
                ' Unchecking the watermark box through its handler disables the opacity slider
                ' again.
                Assert.False(f.TB_Opacity.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub Filtre_etire_sur_la_premiere_image()
        Fenetre.Executer(
            Sub(f)
                ' The same one-argument wrapping applies here. With the filter checked, the
                ' processing box shows an image at 300x200, the first image's size, while the
                ' filter box holds a 400x300 image.
                Fenetre.Appeler(f, "Lecture_images_seulement", New Object() {Essais.Deux_images()})
                ImagesMixer.My.Settings.img_Filtre = Path.Combine(Repertoire_filters, "filtre_bleu.png")
                f.CheckBox_Filtre.Checked = True
                Fenetre.Appeler(f, "CheckBox_Filtre_Click", f.CheckBox_Filtre, EventArgs.Empty)
                Assert.True(f.TB_Filtre.Enabled)
                Assert.Equal(New Size(300, 200), f.PictureBox_image_traitement.Image.Size)
                Assert.Equal(New Size(400, 300), f.PictureBox_Filtre.Image.Size)
                ' un nouvel aperçu (choix annulé) libère le filtre affiché avant lui
                Dim ancien = f.PictureBox_Filtre.Image
                ' Repondre must be armed before the click, because the dialog runs its own modal
                ' loop inside PerformClick; the form timer ticks in that loop and cancels it. The
                ' previous filter image must then be disposed, which GDI+ shows by throwing
                ' ArgumentException when Width is read.
                Fenetre.Repondre(DialogResult.Cancel)
                f.Btn_filtre.PerformClick()
                Assert.Throws(Of ArgumentException)(Function() ancien.Width)
                Assert.Equal(New Size(400, 300), f.PictureBox_Filtre.Image.Size)
                f.TB_Filtre.Value = 7
                ' Assigning Value does not raise Scroll, so the handler is called by hand; it
                ' copies the slider position to Transparence_filtre.
                Fenetre.Appeler(f, "TB_Filtre_Scroll", f.TB_Filtre, EventArgs.Empty)
                Assert.Equal(7, ImagesMixer.My.Settings.Transparence_filtre)
                f.CheckBox_Filtre.Checked = False
                Fenetre.Appeler(f, "CheckBox_Filtre_Click", f.CheckBox_Filtre, EventArgs.Empty)
                ' Unchecking the filter disables its slider and clears the processing preview
                ' image.
                Assert.False(f.TB_Filtre.Enabled)
                Assert.Null(f.PictureBox_image_traitement.Image)
            End Sub)
    End Sub

    <Fact>
    Public Sub Profils_reglent_les_options_et_cochent_leur_menu()
        Fenetre.Executer(
            Sub(f)
                ' Each profile sets a fixed group of options and checks only its own menu item.
                ' Cartoon gives effect 6, width 800 and no watermark. Filtre turns the filter on
                ' at level 4 with filtre_bleu.png. Filigrane turns the watermark on, the filter
                ' off, and opacity to 5. Personnalisé gives width 560, effect 5 and logo.png.
                f.Menu_Profils_Cartoon.PerformClick()
                Assert.True(f.Menu_Profils_Cartoon.Checked)
                Assert.False(f.Menu_Profils_Personnalise.Checked)
                Assert.Equal(6, f.ComboBox_Effect.SelectedIndex)
                Assert.Equal(800D, f.NumericUpDown_Redim.Value)
                Assert.False(f.CheckBox_Filigrane.Checked)

                f.Menu_Profils_Filtre.PerformClick()
                Assert.True(f.Menu_Profils_Filtre.Checked)
                Assert.True(f.CheckBox_Filtre.Checked)
                Assert.Equal(4, f.TB_Filtre.Value)
                Assert.Equal("filtre_bleu.png", Path.GetFileName(ImagesMixer.My.Settings.img_Filtre))

                f.Menu_Profils_Filigrane.PerformClick()
                Assert.True(f.Menu_Profils_Filigrane.Checked)
                Assert.Equal(New Boolean() {True, False, True}, {f.CheckBox_Filigrane.Checked, f.CheckBox_Filtre.Checked, f.TB_Opacity.Enabled})
                Assert.Equal(5, f.TB_Opacity.Value)

                f.Menu_Profils_Personnalise.PerformClick()
                Assert.True(f.Menu_Profils_Personnalise.Checked)
                Assert.Equal(New Decimal() {560D, 5}, {f.NumericUpDown_Redim.Value, f.ComboBox_Effect.SelectedIndex})
                Assert.Equal("logo.png", Path.GetFileName(ImagesMixer.My.Settings.img_Logo))

                ' un changement à la main passe au profil Personnalisé
                f.Menu_Profils_Cartoon.PerformClick()
                f.CheckBox_Renommer.Checked = True
                ' Any manual change, here the rename box through its Click handler, moves the
                ' choice to Personnalisé. That choice is saved as Profil 5, and the previous
                ' profile's menu item is unchecked.
                Fenetre.Appeler(f, "CheckBox_Renommer_Click", f.CheckBox_Renommer, EventArgs.Empty)
                Assert.True(f.Menu_Profils_Personnalise.Checked)
                Assert.False(f.Menu_Profils_Cartoon.Checked)
                Assert.Equal(5, ImagesMixer.My.Settings.Profil)
            End Sub)
    End Sub

    <Fact>
    Public Sub Listes_restent_ouvertes_et_le_choix_passe_en_personnalise()
        Fenetre.Executer(
            Sub(f)
                For Each liste In {f.ComboBox_Convertir, f.ComboBox_Effect}
                    ' Each round restarts from Cartoon, so both lists show the switch to
                    ' Personnalisé on their own.
                    f.Menu_Profils_Cartoon.PerformClick()
                    ' Mono lève Click à l'appui, avant que la liste ne s'ouvre
                    liste.Focus()
                    liste.DroppedDown = True
                    ' OnClick is protected and is reached through the NonPublic flag of Appeler.
                    ' Raising it while the list is already dropped down reproduces the order of
                    ' events under Mono, and the list must stay open with the profile untouched.
                    Fenetre.Appeler(liste, "OnClick", EventArgs.Empty)
                    Assert.True(liste.DroppedDown And f.Menu_Profils_Cartoon.Checked)
                    ' le choix est enregistré aussitôt et passe au profil Personnalisé
                    liste.SelectedIndex = 1
                    ' Setting SelectedIndex does not raise SelectionChangeCommitted, so it is
                    ' raised by hand, as a user's choice would raise it.
                    Fenetre.Appeler(liste, "OnSelectionChangeCommitted", EventArgs.Empty)
                    liste.DroppedDown = False
                    ' Reload rereads the stored settings and discards unsaved values, so finding 1
                    ' proves the commit handler saved at once instead of waiting for the form to
                    ' close.
                    ImagesMixer.My.Settings.Reload()
                    Assert.Equal(1, If(liste Is f.ComboBox_Convertir, ImagesMixer.My.Settings.cmb_convertir, ImagesMixer.My.Settings.cmb_effect))
                    Assert.True(f.Menu_Profils_Personnalise.Checked)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub Profil_enregistre_releve_une_taille_sous_100_et_coche_son_menu()
        Fenetre.Executer(
            Sub(f)
                ' The preparer below runs after the reset and before the form opens, storing
                ' Profil 3 and width 50. On load the Filtre menu is checked, and the width is
                ' raised to 100 in both the control and the saved setting.
                Assert.True(f.Menu_Profils_Filtre.Checked)
                Assert.Equal(100D, f.NumericUpDown_Redim.Value)
                Assert.Equal(100, ImagesMixer.My.Settings.val_redimentionner)
                For Each p In {2, 4, 6}
                    ' Menus map 2 to Filigrane, 3 to Filtre, 4 to Cartoon, and any value above 4
                    ' to Personnalisé, so 6 checks Personnalisé. Each call also unchecks the other
                    ' three items.
                    Fenetre.Appeler(f, "Select_Profil", p)
                    Assert.Equal({p = 2, p = 3, p = 4, p > 4}, {f.Menu_Profils_Filigrane.Checked, f.Menu_Profils_Filtre.Checked, f.Menu_Profils_Cartoon.Checked, f.Menu_Profils_Personnalise.Checked})
                Next
            End Sub,
            Sub()
                ImagesMixer.My.Settings.Profil = 3
                ImagesMixer.My.Settings.val_redimentionner = 50
            End Sub)
    End Sub

    <Fact>
    Public Sub Langue_renomme_tout_et_reste_choisie()
        Fenetre.Executer(
            Sub(f)
                ' Switching language renames buttons, menus, the status text and the list items;
                ' in French, item 4 of the watermark position list is Centre absolu.
                f.Menu_Options_Langues_Francais.PerformClick()
                Assert.Equal({"Lancer le traitement", "Convertir", "Fichier", "Profils", "Filigrane", "Prêt", "Ouvrir dossier destination"},
                             {f.Button_Mixer.Text, f.CheckBox_Convert.Text, f.FichierToolStripMenuItem.Text, f.Menu_profils.Text, f.Menu_Fichier_Filigrane.Text, f.ToolStripStatusLabel_nb.Text, f.Button_Out.Text})
                Assert.Equal("Centre absolu", f.ComboBox_Filigrane.Items(4))
                Assert.True(f.Menu_Options_Langues_Francais.Checked)
                f.Menu_Options_Langues_Anglais.PerformClick()
                Assert.Equal({"Start processing", "Convert", "File"}, {f.Button_Mixer.Text, f.CheckBox_Convert.Text, f.FichierToolStripMenuItem.Text})
                Assert.False(f.Menu_Options_Langues_Francais.Checked)
                ' French is chosen last, so the Choix_lang read back by Reload once the form has
                ' closed is fr.
                f.Menu_Options_Langues_Francais.PerformClick()
            End Sub)
        ImagesMixer.My.Settings.Reload()
        Assert.Equal("fr", ImagesMixer.My.Settings.Choix_lang)
    End Sub

    <Fact>
    Public Sub Affichage_minimum_normal_maximum()
        Fenetre.Executer(
            Sub(f)
                Dim ecran = Screen.PrimaryScreen
                ' The normal layout is 983x597 and sits at the bottom right of the screen. Its x
                ' is the screen width minus 983 and its y the working area height minus 597, so a
                ' 1920-wide screen with a 1040-high working area gives 937, 443.
                f.Menu_options_normal.PerformClick()
                Assert.Equal(New Size(983, 597), f.Size)
                Assert.Equal(New Point(ecran.Bounds.Width - 983, ecran.WorkingArea.Height - 597), f.Location)
                f.Menu_options_minimum.PerformClick()
                Assert.Equal(New Size(490, 597), f.Size)
                ' sans gestionnaire de fenêtres (Xvfb), Mono ne peut pas agrandir : seul le choix est vérifié
                f.Menu_options_maximum.PerformClick()
            End Sub)
        ' Choosing maximum still stores Affichage 2, which is read back after the form has closed.
        ImagesMixer.My.Settings.Reload()
        Assert.Equal(2, ImagesMixer.My.Settings.Affichage)
    End Sub

    <Fact>
    Public Sub Filigrane_texte_cree_le_logo()
        Fenetre.Executer(
            Sub(f)
                f.Menu_options_filigrane_texte.PerformClick()
                ' The text watermark window is the default My.Forms instance, so the test reaches
                ' the one the menu opened. Its title joins lang(6) and lang(27) with a space, and
                ' it offers seven modes.
                Dim t = ImagesMixer.My.MyProject.Forms.FormWatermarkTexte
                Application.DoEvents()
                Assert.Equal(lang(6) & " " & lang(27), t.Text)
                Assert.Equal(7, t.ComboBox_mode.Items.Count)
                Assert.False(f.TB_Opacity.Enabled)
                ' un texte et un mode font Logo/<texte><mode>.png, montré comme filigrane
                t.ComboBox_mode.SelectedIndex = 3
                t.TextBox_watermark.Text = "Essai"
                t.Button_valider.PerformClick()
                ' The logo file name is the text followed by the mode index, so Essai with mode 3
                ' gives Essai3.png in Repertoire_logo. That file becomes the current watermark and
                ' enables the opacity slider.
                Dim logo = Path.Combine(Repertoire_logo, "Essai3.png")
                Assert.True(File.Exists(logo))
                Assert.Equal(logo, ImagesMixer.My.Settings.img_Logo)
                Assert.True(f.TB_Opacity.Enabled)
                ' un caractère interdit dans un nom de fichier devient "_" : le logo reste dans Logo
                f.Menu_options_filigrane_texte.PerformClick()
                ' The default instance is read again, so the test drives the window opened by this
                ' second menu click.
                t = ImagesMixer.My.MyProject.Forms.FormWatermarkTexte
                t.ComboBox_mode.SelectedIndex = 2
                t.TextBox_watermark.Text = "Eric/2026"
                ' One OK answer is armed for a modal window this input may open. The slash becomes
                ' an underscore and mode 2 is appended, so the name ends in _20262.png, and the
                ' file stays directly in Repertoire_logo instead of a subfolder.
                Fenetre.Repondre(DialogResult.OK)
                t.Button_valider.PerformClick()
                Assert.Equal(Path.Combine(Repertoire_logo, "Eric_20262.png"), ImagesMixer.My.Settings.img_Logo)
            End Sub)
    End Sub

    <Fact>
    Public Sub Dossier_destination_choisi_ou_annule()
        Fenetre.Executer(
            Sub(f)
                Dim ancien = ImagesMixer.My.Settings.OutputDir
                Dim nouveau = Fenetre.Dossier_neuf()
                ' The folder dialog is answered OK with Old_OutputDir set to the new folder, and
                ' that folder is expected to become OutputDir through Good_DIR. The out, gif and
                ' tmp folders are created inside it, and Repertoire_out points at out.
                ImagesMixer.My.Settings.Old_OutputDir = nouveau
                Fenetre.Repondre(DialogResult.OK)
                f.Button_Out.PerformClick()
                Assert.Equal(Good_DIR(nouveau), ImagesMixer.My.Settings.OutputDir)
                For Each d In {"out", "gif", "tmp"}
                    Assert.True(Directory.Exists(Path.Combine(nouveau, d)), d)
                Next
                Assert.Equal(Good_DIR(Path.Combine(nouveau, "out")), Repertoire_out)
                Fenetre.Repondre(DialogResult.Cancel)
                ' Cancelling the dialog leaves OutputDir as it was.
                f.Button_Out.PerformClick()
                Assert.Equal(Good_DIR(nouveau), ImagesMixer.My.Settings.OutputDir)
            End Sub)
    End Sub

    <Fact>
    Public Sub Options_gardees_a_la_fermeture_et_au_demarrage_suivant()
        Fenetre.Executer(
            Sub(f)
                f.CheckBox_AnimGIF.Checked = True
                ' The checkbox and slider values are saved by their handlers at once. The width
                ' and the rename prefix are only set on the controls, so they must be saved when
                ' Quitter closes the form.
                Fenetre.Appeler(f, "CheckBox_AnimGIF_Click", f.CheckBox_AnimGIF, EventArgs.Empty)
                Assert.True(ImagesMixer.My.Settings.b_animGIF)
                f.TB_Taille.Value = 8
                Fenetre.Appeler(f, "TB_Taille_Scroll", f.TB_Taille, EventArgs.Empty)
                Assert.Equal(8, ImagesMixer.My.Settings.Filigrane_Size)
                f.NumericUpDown_Redim.Value = 1024
                f.TextBox_Renommer.Text = "vacances_"
                f.Menu_Fichier_Quitter.PerformClick()
                Assert.True(f.IsDisposed Or Not f.Visible)
            End Sub)
        ImagesMixer.My.Settings.Reload()
        ' After the session closes, the stored width is 1024, and Nb_Don reads 1 starting from
        ' reset settings.
        Assert.Equal({1024, 1}, {ImagesMixer.My.Settings.val_redimentionner, ImagesMixer.My.Settings.Nb_Don})
        ' Passing neuf False skips the reset, so this second start loads what the first one
        ' stored. The rename box stays unchecked, because only its prefix was typed.
        Fenetre.Executer(
            Sub(f)
                Assert.Equal({True, False}, {f.CheckBox_AnimGIF.Checked, f.CheckBox_Renommer.Checked})
                Assert.Equal({1024D, 8}, {f.NumericUpDown_Redim.Value, f.TB_Taille.Value})
                Assert.Equal("vacances_", f.TextBox_Renommer.Text)
            End Sub,
            neuf:=False)
    End Sub

    <Fact>
    Public Sub Premier_fichier_et_copie_des_fichiers()
        Dim source = Fenetre.Dossier_neuf()
        Dim cible = Good_DIR(Fenetre.Dossier_neuf())
        File.WriteAllText(Path.Combine(source, "a.png"), "nouveau")
        File.WriteAllText(Path.Combine(source, "b.png"), "nouveau")
        File.WriteAllText(Path.Combine(source, "c.txt"), "nouveau")
        File.WriteAllText(cible & "a.png", "gardé")
        ' Judged from the contents read back, Copie_fichiers leaves an existing target file
        ' untouched, copies a missing one, and leaves the .txt file behind.
        Copie_fichiers(source, cible)
        Assert.Equal("gardé", File.ReadAllText(cible & "a.png"))
        Assert.Equal("nouveau", File.ReadAllText(cible & "b.png"))
        Assert.False(File.Exists(cible & "c.txt"))
        Fenetre.Executer(
            Sub(f)
                ' Premier_fichier_repertoire returns the full path of the first file matching the
                ' pattern. It returns Nothing both when nothing matches and when the folder does
                ' not exist.
                Assert.Equal(Path.Combine(source, "c.txt"), Fenetre.Appeler(f, "Premier_fichier_repertoire", source, "*.txt"))
                Assert.Null(Fenetre.Appeler(f, "Premier_fichier_repertoire", source, "*.gif"))
                Assert.Null(Fenetre.Appeler(f, "Premier_fichier_repertoire", Path.Combine(source, "absent"), "*.png"))
            End Sub)
    End Sub

End Class
