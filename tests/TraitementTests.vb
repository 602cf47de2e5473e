Imports System.IO
Imports ImagesMixer
Imports ImagesMixer.ModuleImageMagick

''' <summary>Le traitement par lot (travail 12) et les règles de sa file ImageMagick.</summary>
Public Class TraitementTests

    ''' <summary>
    ''' Loads the images as the current selection, wrapped so the array arrives as one argument. It
    ''' also turns off effect and watermark, so only the options each test sets take part.
    ''' </summary>
    Private Shared Sub Choisir(f As FormPrincipal, images() As String)
        Fenetre.Appeler(f, "Lecture_images_seulement", New Object() {images})
        f.CheckBox_Effect.Checked = False
        f.CheckBox_Filigrane.Checked = False
    End Sub

    ''' <summary>
    ''' Arms answers for the given number of modal windows, starts processing with the main button,
    ''' and pumps messages until the queue timer stops. The result is how many modal windows were
    ''' actually answered, read as the growth of Reponses. With Integer.MaxValue the remaining count
    ''' never reaches zero, so every modal window met is answered and any extra one raises the
    ''' result.
    ''' </summary>
    Private Shared Function Lancer(f As FormPrincipal, Optional questions As Integer = 1, Optional reponse As DialogResult = DialogResult.Yes) As Integer
        Dim avant = Fenetre.Reponses
        Fenetre.Repondre(reponse, questions)
        f.Button_Mixer.PerformClick()
        Essais.Attendre_fin(f)
        Return Fenetre.Reponses - avant
    End Function

    ''' <summary>File vide, en attente, comme au début de Mixer.</summary>
    Private Shared Sub Vider_file()
        ' Resets the shared ImageMagick queue: no stop request, queuing on, zero steps, and a
        ' one-slot array, so a test reads the steps it adds from index 0.
        b_stop = False
        bb_imagemagick = True
        nb_imagemagick = 0
        ReDim tb_imagemagick(0)
    End Sub

    <Fact>
    Public Sub Traitement_convertit_redimensionne_renomme_et_applique_l_effet()
        Fenetre.Executer(
            Sub(f)
                Choisir(f, Essais.Deux_images())
                f.CheckBox_Convert.Checked = True
                f.ComboBox_Convertir.SelectedIndex = 3
                f.CheckBox_Redim.Checked = True
                f.NumericUpDown_Redim.Value = 200
                f.CheckBox_Renommer.Checked = True
                f.TextBox_Renommer.Text = "img_"
                f.NumericUpDown_Start_Digit.Value = 5
                f.CheckBox_Effect.Checked = True
                f.ComboBox_Effect.SelectedIndex = 2
                ' One question is answered. Two images numbered from 5 with prefix img_ give
                ' img_005 and img_006, and the start digit advances to 7 afterwards. Width 200
                ' keeps the ratio: 300x200 becomes 200x133 (200*200/300 = 133.3) and 400x300
                ' becomes 200x150. Conversion index 3 yields PNG.
                Assert.Equal(1, Lancer(f))
                ' The processing list is expected to hold six rows for the two images.
                Assert.Equal(6, f.ListView_Traitement.VirtualListSize)
                Assert.Equal({"img_005.png", "img_006.png"}, Directory.GetFiles(Repertoire_out).Select(Function(x) Path.GetFileName(x)).OrderBy(Function(x) x))
                Assert.Equal("200x133", Size_Image(Repertoire_out & "img_005.png"))
                Assert.Equal("200x150", Size_Image(Repertoire_out & "img_006.png"))
                Using i = Image.FromFile(Repertoire_out & "img_006.png")
                    Assert.Equal(Imaging.ImageFormat.Png, i.RawFormat)
                    ' sépia : le bleu de la photo devient brun
                    Dim c = CType(i, Bitmap).GetPixel(100, 75)
                    Assert.True(c.R > c.B, c.ToString())
                End Using
                Assert.NotNull(f.PictureBox_image_traitement.Image)
                Assert.Equal(7D, f.NumericUpDown_Start_Digit.Value)
                ' At the end the preview shows an image and the main button has its lang(43)
                ' caption again.
                Assert.Equal(lang(43), f.Button_Mixer.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Traitement_filtre_filigrane_45_partout_et_gif_anime()
        Fenetre.Executer(
            Sub(f)
                ' The Filtre profile comes first, then Choisir turns the watermark off. The
                ' watermark is turned back on with the logo, and the 45 degree setting is applied
                ' through Change_45.
                f.Menu_Profils_Filtre.PerformClick()
                Choisir(f, Essais.Deux_images())
                ImagesMixer.My.Settings.img_Logo = Path.Combine(Repertoire_logo, "logo.png")
                f.CheckBox_Filigrane.Checked = True
                ImagesMixer.My.Settings.b_filigrane45 = True
                Fenetre.Appeler(f, "Change_45")
                f.ComboBox_Filigrane.SelectedIndex = 0
                f.TB_Taille.Value = 2
                f.CheckBox_Convert.Checked = False
                f.CheckBox_Redim.Checked = False
                f.CheckBox_AnimGIF.Checked = True
                f.Delay_AnimGIF.Value = 50
                ' deux questions : garder la transparence, puis lancer la file
                Assert.Equal(2, Lancer(f, 2))
                ' Two modal windows are answered: keeping transparency, then starting the queue.
                ' With an animated GIF, every output, the 400x300 photo included, is expected at
                ' 300x200, the first image's size. That is also the size of the two-frame GIF
                ' found at Fich_Anim_Gif.
                For Each sortie In Directory.GetFiles(Repertoire_out)
                    Assert.Equal("300x200", Size_Image(sortie))
                Next
                Dim gif = Directory.GetFiles(Repertoire_gif).Single()
                Assert.Equal(Fich_Anim_Gif, gif)
                Using i = Image.FromFile(gif)
                    Assert.Equal(2, i.GetFrameCount(Imaging.FrameDimension.Time))
                    Assert.Equal(New Size(300, 200), i.Size)
                End Using
                Assert.Equal(New Size(300, 200), f.PictureBox_image_traitement.Image.Size)
                ' A blue component above 30 at the centre of the green ellipse shows that the blue
                ' filter was laid over it.
                Using i = New Bitmap(Repertoire_out & "transparente.png")
                    ' le filtre bleu passe sur l'ellipse verte
                    Dim centre = i.GetPixel(150, 100)
                    Assert.True(centre.B > 30, centre.ToString())
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub Second_traitement_long_en_affichage_normal()
        Fenetre.Executer(
            Sub(f)
                ' In normal display the queue list is very short, so a long run must scroll it.
                ' The first plain run answers one question.
                f.Menu_options_normal.PerformClick()
                Choisir(f, Essais.Deux_images())
                Assert.Equal(1, Lancer(f))
                ' onze étapes : la liste de la file, presque sans hauteur, doit défiler
                ImagesMixer.My.Settings.img_Logo = Path.Combine(Repertoire_logo, "logo.png")
                ' The second run adds watermark, renaming, effect and animated GIF to grow the
                ' queue, with resizing off.
                f.CheckBox_Filigrane.Checked = True
                Fenetre.Appeler(f, "CheckBox_Filigrane_Click", f.CheckBox_Filigrane, EventArgs.Empty)
                f.CheckBox_Redim.Checked = False
                f.CheckBox_Renommer.Checked = True
                f.TextBox_Renommer.Text = "vac_"
                f.CheckBox_Effect.Checked = True
                f.CheckBox_AnimGIF.Checked = True
                ' deux questions ; une boîte d'erreur à chaque étape rejouée les ferait dépasser
                Assert.Equal(2, Lancer(f, Integer.MaxValue))
                ' Every modal window is answered and exactly two are expected, so an error box for
                ' any replayed step would fail the test. The renamed outputs are vac_001.jpg and
                ' vac_002.jpg.
                Assert.Equal({"vac_001.jpg", "vac_002.jpg"}, Directory.GetFiles(Repertoire_out, "vac_*").Select(Function(x) Path.GetFileName(x)).OrderBy(Function(x) x))
                Assert.Single(Directory.GetFiles(Repertoire_gif))
                Assert.Equal(lang(43), f.Button_Mixer.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Non_annule_et_extension_choisie_par_la_conversion()
        Fenetre.Executer(
            Sub(f)
                Choisir(f, Essais.Deux_images())
                f.CheckBox_Convert.Checked = True
                For Each c In {0, 1, 2, 3}
                    f.ComboBox_Convertir.SelectedIndex = c
                    ' Answering No to the launch question still builds the queue, and its first
                    ' destination ends in the extension of the chosen format: 0 to 3 give bmp,
                    ' gif, jpg and png. The timer stays off and nothing is written to
                    ' Repertoire_out.
                    Assert.Equal(1, Lancer(f, reponse:=DialogResult.No))
                    Assert.Equal({".bmp", ".gif", ".jpg", ".png"}(c), Path.GetExtension(tb_imagemagick(0).dest_image))
                    Assert.False(f.Timer1.Enabled)
                    Assert.Empty(Directory.GetFiles(Repertoire_out))
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub Sans_image_ou_sans_option_rien_a_faire()
        Fenetre.Executer(
            Sub(f)
                f.CheckBox_Effect.Checked = False
                f.CheckBox_Filigrane.Checked = False
                ' aucune image choisie
                Assert.Equal(1, Lancer(f, reponse:=DialogResult.OK))
                ' With no image selected, one OK message appears and the list stays empty. The
                ' same holds for images with every option off.
                Assert.Equal(0, f.ListView_Traitement.VirtualListSize)
                ' des images, mais aucune option
                Choisir(f, Essais.Deux_images())
                f.CheckBox_Convert.Checked = False
                f.CheckBox_Redim.Checked = False
                Assert.Equal(1, Lancer(f, reponse:=DialogResult.OK))
                Assert.Equal(0, f.ListView_Traitement.VirtualListSize)
                Assert.False(f.Timer1.Enabled)
                Assert.Empty(Directory.GetFiles(Repertoire_out))
                ' dossier de destination disparu et son choix annulé : la fenêtre revient au repos
                f.CheckBox_Convert.Checked = True
                ' The output folder now points to a path that does not exist, and the folder
                ' choice is cancelled. Afterwards the select button is enabled again, the main
                ' button shows lang(43), and the status shows lang(20).
                ImagesMixer.My.Settings.OutputDir = Path.Combine(Fenetre.Dossier_neuf(), "absent")
                Assert.Equal(1, Lancer(f, reponse:=DialogResult.Cancel))
                Assert.True(f.Button_Select.Enabled)
                Assert.Equal({lang(43), lang(20)}, {f.Button_Mixer.Text, f.ToolStripStatusLabel_nb.Text})
            End Sub)
    End Sub

    <Fact>
    Public Sub Redimensionner_vers_une_autre_image()
        Fenetre.Executer(
            Sub(f)
                Vider_file()
                ' With bb_imagemagick off, the resize calls take effect at once instead of being
                ' queued, since the sizes are read straight after them. Finally restores queuing
                ' for later tests. Width 100 on 400x300 keeps the ratio, giving 100x75, while
                ' Image_size sets 200x150.
                bb_imagemagick = False
                Try
                    Dim photo = Essais.Deux_images()(1)
                    Dim dest = Path.Combine(Path.GetDirectoryName(photo), "petite.jpg")
                    Image_resize_largeur(photo, 100, dest, "")
                    Assert.Equal({"400x300", "100x75"}, {Size_Image(photo), Size_Image(dest)})
                    Image_size(photo, 200, 150, dest, "")
                    Assert.Equal("200x150", Size_Image(dest))
                Finally
                    bb_imagemagick = True
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub Second_clic_arrete_le_traitement()
        Fenetre.Executer(
            Sub(f)
                Choisir(f, Essais.Deux_images())
                f.CheckBox_Effect.Checked = True
                Fenetre.Repondre(DialogResult.Yes)
                f.Button_Mixer.PerformClick()
                Do Until Directory.GetFiles(Repertoire_out).Length > 0
                    Application.DoEvents()
                    Threading.Thread.Sleep(50)
                Loop
                ' The second click comes once the first output file exists and stops the run.
                ' Within 10 seconds the timer must be off, with a single output.
                f.Button_Mixer.PerformClick()
                Essais.Attendre_fin(f, 10)
                Assert.False(f.Timer1.Enabled)
                Assert.Single(Directory.GetFiles(Repertoire_out))
                Assert.Equal(lang(43), f.Button_Mixer.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Tailles_minimale_et_redimensionnee()
        Fenetre.Executer(
            Sub(f)
                ' Image_size_min keeps the smaller value on each axis, and a zero in the second
                ' size means no limit: 800x600 with 640x0 gives 640x600, and 300x200 with 400x300
                ' stays 300x200.
                Assert.Equal("640x600", Fenetre.Appeler(f, "Image_size_min", "800x600", "640x0"))
                Assert.Equal("800x480", Fenetre.Appeler(f, "Image_size_min", "800x600", "0x480"))
                Assert.Equal("300x200", Fenetre.Appeler(f, "Image_size_min", "300x200", "400x300"))
                Dim images = Essais.Deux_images()
                f.NumericUpDown_Redim.Value = 800
                ' Image_size_redim scales to the NumericUpDown width and keeps the ratio: 300x200
                ' at 800 gives 800x533 (800*200/300 = 533.3). A missing file gives 0x0.
                Assert.Equal("800x600", Fenetre.Appeler(f, "Image_size_redim", images(1)))
                Assert.Equal("800x533", Fenetre.Appeler(f, "Image_size_redim", images(0)))
                Assert.Equal("0x0", Fenetre.Appeler(f, "Image_size_redim", images(0) & ".absent"))
            End Sub)
    End Sub

    <Fact>
    Public Sub Positions_du_filigrane()
        Fenetre.Executer(
            Sub(f)
                Dim attendu = {"", "Northwest 20 20", "North 0 20", "Northeast 20 20", "West 20 0", "Center 0 0", "East 20 0", "Southwest 20 20", "South 0 20", "Southeast 20 20", " -1 -1"}
                For n = 1 To 10
                    ' The two offsets come back through ByRef parameters, which MethodInfo.Invoke
                    ' writes into the args array. Positions 1 to 9 give the nine gravities, 20
                    ' from each edge and 0 on a centred axis. Position 10 gives an empty gravity
                    ' and leaves both offsets at -1. Position_Tag_ComboBox must give the same
                    ' offsets from the gravity name.
                    Dim args As Object() = {n, -1, -1}
                    Dim pos = Fenetre.Appeler(f, "Position_Tag_Tous", args)
                    Assert.Equal(attendu(n), pos & " " & args(1) & " " & args(2))
                    If n < 10 Then
                        Dim args2 As Object() = {pos, -1, -1}
                        Fenetre.Appeler(f, "Position_Tag_ComboBox", args2)
                        Assert.Equal(attendu(n), pos & " " & args2(1) & " " & args2(2))
                    End If
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub File_conversion_gif_vers_png_et_etapes_ecartees()
        Fenetre.Executer(
            Sub(f)
                Vider_file()
                ' A GIF to PNG conversion gets an extra -draw matte argument. GIF to JPG and JPG
                ' to PNG get only the quoted source and destination. The program is convert.exe in
                ' Dir_Appl.
                Convertir("a.gif", "b.png", "gif")
                Convertir("a.GIF", "b.jpg", "gif")
                Convertir("a.jpg", "b.png", "jpg")
                Assert.Equal(3, nb_imagemagick)
                Assert.Contains("-draw ""matte 0,0 point""", tb_imagemagick(0).arguments)
                Assert.Equal("""a.GIF"" ""b.jpg""", tb_imagemagick(1).arguments)
                Assert.Equal("""a.jpg"" ""b.png""", tb_imagemagick(2).arguments)
                Assert.Equal(Dir_Appl & "convert.exe", tb_imagemagick(0).prog)
                ' arrêt demandé : l'étape est écartée
                b_stop = True
                ' With b_stop set, and then with Dir_Appl pointing to an empty folder, the step is
                ' not queued and the count stays at 3.
                Convertir("a.gif", "b.png", "gif")
                ' outil absent : l'étape est écartée
                b_stop = False
                Dir_Appl = Good_DIR(Fenetre.Dossier_neuf())
                Convertir("a.gif", "b.png", "gif")
                Assert.Equal(3, nb_imagemagick)
            End Sub)
    End Sub

    <Fact>
    Public Sub Filigrane_sous_100_ou_a_100_et_opacite()
        Fenetre.Executer(
            Sub(f)
                Vider_file()
                ImagesMixer.My.Settings.Transparence_filigrane = 7
                ' With the new size 400x300 and watermark size 50, three steps are queued: a
                ' resize to 200x150, half of each side, then an opacity step, then composite.exe
                ' placing the logo at North +0+20. Opacity 7 is expected as Divide 3.
                Tag_image(True, "400x300", "logo.png", 50, "North", "a.png", "a.png", 0, 20, 1)
                Assert.Equal(3, nb_imagemagick)
                Assert.Contains("-resize 200x150 ", tb_imagemagick(0).arguments)
                Assert.Contains("-evaluate Divide 3 ", tb_imagemagick(1).arguments)
                Assert.Contains("-gravity North -geometry +0+20 ", tb_imagemagick(2).arguments)
                Assert.Equal(Dir_Appl & "composite.exe", tb_imagemagick(2).prog)
                Vider_file()
                ImagesMixer.My.Settings.Transparence_filigrane = 1
                ' At size 100 the logo is stretched to exactly 400x300, marked with !, and centred
                ' whatever gravity is passed; opacity 1 gives Divide 1.0.
                Tag_image(True, "400x300", "logo.png", 100, "North", "a.png", "a.png", 0, 20, 1)
                Assert.Contains("-resize 400x300! ", tb_imagemagick(0).arguments)
                Assert.Contains("-evaluate Divide 1.0 ", tb_imagemagick(1).arguments)
                Assert.Contains("-gravity center ", tb_imagemagick(2).arguments)
                ' sans nouvelle taille, seul l'ajout à l'image est mis en file
                Vider_file()
                ' When the first argument is False, only the composite step is queued.
                Tag_image(False, "400x300", "logo.png", 50, "North", "a.png", "a.png", 0, 20, 1)
                Assert.Equal(1, nb_imagemagick)
                ' filtre : niveau 1 divise par 1.1 pour un GIF animé
                Vider_file()
                ImagesMixer.My.Settings.b_effect = False
                ImagesMixer.My.Settings.Transparence_filtre = 1
                ImagesMixer.My.Settings.b_animGIF = True
                ' For the filter, level 1 with an animated GIF is expected as Divide 1.1, and
                ' level 10 without one as Divide 6, each call queuing three steps.
                Filtre_image(True, "400x300", "filtre.png", "a.png")
                Assert.Contains("-evaluate Divide 1.1 ", tb_imagemagick(1).arguments)
                Vider_file()
                ImagesMixer.My.Settings.b_animGIF = False
                ImagesMixer.My.Settings.Transparence_filtre = 10
                Filtre_image(True, "400x300", "filtre.png", "a.png")
                Assert.Contains("-evaluate Divide 6 ", tb_imagemagick(1).arguments)
                Assert.Equal(3, nb_imagemagick)
            End Sub)
    End Sub

End Class
