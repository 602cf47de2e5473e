Imports System.IO 'Enumeration , Stream , MemoryStream...
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form

#Region "Filtre - Couleur"

    Private Sub Afficher_Premiere_Image_et_Filtre()
        Try
            Dim width As Integer
            Dim height As Integer

            ' An empty or unset Ipath throws here and ends in the message box of the Catch.
            Dim img_out As String = Ipath(0)

            If File.Exists(img_out) Then    ' L'image existe sur le disque
                ' FromFile keeps the file open for as long as this image is displayed; the
                ' previous one is released once replaced.
                Dim ancienne As Image = PictureBox_image_traitement.BackgroundImage
                PictureBox_image_traitement.BackgroundImage = Image.FromFile(img_out)
                If ancienne IsNot Nothing Then ancienne.Dispose()
                width = PictureBox_image_traitement.BackgroundImage.Width
                height = PictureBox_image_traitement.BackgroundImage.Height

                If width > PictureBox_image_traitement.BackgroundImage.Width And
                    height > PictureBox_image_traitement.BackgroundImage.Height Then
                    PictureBox_image_traitement.SizeMode = PictureBoxSizeMode.CenterImage    ' ou PictureBoxSizeMode.AutoSize
                    PictureBox_image_traitement.BackgroundImageLayout = ImageLayout.Center
                Else
                    PictureBox_image_traitement.SizeMode = PictureBoxSizeMode.Zoom    ' ou PictureBoxSizeMode.StretchImage
                    PictureBox_image_traitement.BackgroundImageLayout = ImageLayout.Zoom    ' ou ImageLayout.Stretch
                End If

            Else    ' L'image n'existe pas on affiche le logo
                PictureBox_image_traitement.BackgroundImage = My.Resources.image_coul
                width = PictureBox_image_traitement.BackgroundImage.Width
                height = PictureBox_image_traitement.BackgroundImage.Height
            End If

            ' Le filtre existe on le redimentionne à la taille de la première image du répertoire
            If File.Exists(My.Settings.img_Filtre) Then
                If My.Settings.b_filtre Then
                    ' The size string has the form "WxH", e.g. "1920x1080", taken from the first
                    ' image or from the fallback resource. The filter file must be reworked before
                    ' it is loaded below so the thumbnail shows the new size.
                    Deformer_Image_Filtre(My.Settings.img_Filtre, width & "x" & height)
                    ' Affichage du filtre ds 1er cadre (l'image précédente est libérée)
                    Dim ancien_filtre As Image = PictureBox_Filtre.Image
                    PictureBox_Filtre.Image = Image.FromFile(My.Settings.img_Filtre)
                    ancien_filtre.Dispose()
                    PictureBox_Filtre.SizeMode = PictureBoxSizeMode.StretchImage

                    TB_Filtre.Enabled = True
                Else
                    ' Only the foreground Image is cleared; the BackgroundImage preview set above
                    ' stays visible.
                    PictureBox_image_traitement.Image = Nothing
                    PictureBox_Filtre.Image = My.Resources.image_coul
                    TB_Filtre.Enabled = False
                End If
            Else
                PictureBox_image_traitement.Image = Nothing
                PictureBox_Filtre.Image = My.Resources.image_coul
                TB_Filtre.Enabled = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Select.Click
        ' The list must be loaded before the preview reads Ipath(0).
        Ouvrir_Images()
        Afficher_Premiere_Image_et_Filtre()
    End Sub

    Private Sub Lecture_images_repertoire(ByVal path As String)
        Try
            Dim Fichier As String
            Dim Opt_recherche As IO.SearchOption
            Opt_recherche = IO.SearchOption.AllDirectories
            Dim cpt As Integer

            ' Vérifie si le chemin est un dossier
            If Directory.Exists(path) Then
                ' Sans fichier
                Nb_ipath = 0
                ' The counter is reset before the scan so an earlier count is not shown during a
                ' long read.
                Label_Nb_Fich.Text = lang(40) & Nb_ipath
                ReDim Ipath(Nb_ipath)

                ' Ajout fichiers images à traiter
                For Each Fichier In Directory.GetFiles(path, "*", Opt_recherche)
                    If Extention_OK(Fichier) Then
                        ' Ipath always has one spare slot during the loop: the path fills it, then
                        ' the array grows by one.
                        Ipath(Nb_ipath) = Fichier
                        Nb_ipath += 1       ' Nombre d'images à traiter
                        ReDim Preserve Ipath(Nb_ipath)
                        cpt += 1
                        ' The count only rises on accepted images, so the window is pumped once
                        ' every 500 images found. Other event handlers can run during DoEvents
                        ' while Ipath is still partial.
                        If cpt > 500 Then
                            cpt = 0
                            ' Permet de rafraichir l'interface pour l'affichage du nombre de photos lues
                            Application.DoEvents()
                        End If
                    End If
                Next

                ' The label shows the real count before it is turned into a last index.
                Label_Nb_Fich.Text = lang(40) & Nb_ipath
                Nb_ipath -= 1
                ' With no image found this gives ReDim Ipath(-1), an empty array.
                ReDim Preserve Ipath(Nb_ipath)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Lecture_images_seulement(ByVal fichiers() As String)
        Try
            '  Pour garder le caractéristique du répertoire
            Nb_ipath = 0
            Label_Nb_Fich.Text = lang(40) & Nb_ipath
            ReDim Ipath(Nb_ipath)

            For i = 0 To fichiers.Length - 1
                If Extention_OK(fichiers(i)) Then
                    Ipath(Nb_ipath) = fichiers(i)   'add itme in array
                    Nb_ipath = Nb_ipath + 1    ' nombre totalitem
                    ReDim Preserve Ipath(Nb_ipath)   ' redim array
                End If
            Next

            ' With no accepted file the spare slot is kept, so Ipath(0) is Nothing and Nb_ipath
            ' stays 0.
            If Nb_ipath > 0 Then
                Label_Nb_Fich.Text = lang(40) & Nb_ipath
                Nb_ipath = Nb_ipath - 1
                ReDim Preserve Ipath(Nb_ipath)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button_Select_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Button_Select.DragDrop
        Try
            ' Ipath briefly holds the raw dropped paths; the readers below rebuild it. Only the
            ' first item is tested for a folder, and if it is one the other dropped items are
            ' ignored.
            Ipath = e.Data.GetData(DataFormats.FileDrop)
            ' Mise à zéro de la barre de progression de l'app.
            ToolStripProgressBar_ImageMixer.Maximum = 100
            ToolStripProgressBar_ImageMixer.Value = 0

            If Directory.Exists(Ipath(0)) Then
                ' Lecture répertoire complet
                Lecture_images_repertoire(Ipath(0))
            Else
                ' Lecture des images et des répertoires
                Lecture_images_seulement(Ipath)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' Pour avoir le droit de drop / on doit faire ceci 
    Private Sub Button_Select_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Button_Select.DragEnter
        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else : e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

#Region "filigrane"

    Private Sub CheckBox_Filigrane_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Filigrane.CheckedChanged
    End Sub

    ''' <summary>
    ''' Click fires on user action only, so setting Checked from code does not run this; the
    ''' CheckedChanged handlers are left empty for that reason.
    ''' </summary>
    Private Sub CheckBox_Filigrane_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Filigrane.Click
        With My.Settings
            .b_filigrane = CheckBox_Filigrane.Checked
            .Save()
            If .b_filigrane Then
                Afficher_Miniature_filigrane(.img_Logo)
            Else : Afficher_Miniature_filigrane("")
            End If
        End With
        ' The settings are saved first so the refresh reads the new value.
        Profil_Perso()	        ' Recup les settings et rafraichit l'interface
    End Sub

    Public Sub Afficher_Miniature_filigrane(ByVal nomfichier As String)
        Try
            ' L'image existe et pas le filigrane mais par défaut dans l'application
            If File.Exists(nomfichier) And Extention_OK(nomfichier) Then
                PictureBox_Logo.SizeMode = PictureBoxSizeMode.Zoom

                ' Le fichier est lu en mémoire : il n'est pas verrouillé, il peut être utilisé par d'autres applications pendant que l'image sera affichée.
                ' Le flux en mémoire reste ouvert tant que l'image vit, comme GDI+ le demande.
                Dim stream As New MemoryStream(File.ReadAllBytes(nomfichier))
                PictureBox_Logo.Image = Image.FromStream(stream)

                ' Appel sub création image et sauvegarde
                With My.Settings
                    .img_Logo = nomfichier

                    ' The 45° box follows the saved flag without raising its Click handler.
                    CheckBox_45.Checked = .b_filigrane45
                    .Save()
                End With

                ' Enable slider
                TB_Opacity.Enabled = True
                TB_Taille.Enabled = True
            Else
                PictureBox_Logo.SizeMode = PictureBoxSizeMode.StretchImage
                PictureBox_Logo.Image = My.Resources.photo
                ' Disable slider
                TB_Opacity.Enabled = False
                TB_Taille.Enabled = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Choisir_filigrane()
        Try

            With OFD
                .Title = "ImagesMixer"
                .FileName = ""

                If File.Exists(My.Settings.img_Logo) Then
                    .InitialDirectory = Path.GetDirectoryName(My.Settings.img_Logo)    ' Récupère le chemin de sortie
                Else
                    If My.Settings.PathWatermark <> "" Then
                        .InitialDirectory = Path.GetDirectoryName(My.Settings.PathWatermark)
                    Else : .InitialDirectory = My.Settings.OutputDir    ' Récupère le chemin de sortie
                    End If
                End If

                'Filtrer le type de fichiers à afficher, ici, les images
                .Filter = "Images|*.bmp;*.jpeg;*.jpg;*.png;*.gif"
                .Multiselect = False
            End With

            'Afficher la boite de dialogue
            If OFD.ShowDialog() = DialogResult.OK Then
                ' Application nom du fichier

                With My.Settings
                    ' A newly chosen logo is always unrotated, so the 45° flag is cleared. Its
                    ' path is also kept as the folder the dialog opens next time.
                    .img_Logo = OFD.FileName
                    .PathWatermark = .img_Logo
                    .b_filigrane45 = False
                    .Save()
                    Afficher_Miniature_filigrane(.img_Logo)
                End With
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub PictureBox_Logo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox_Logo.Click
    End Sub

    Private Sub PictureBox_Logo_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox_Logo.DragDrop
        Try
            ' This local array hides the form field, so dropping a logo leaves the image list
            ' untouched.
            Dim Ipath() As String
            Ipath = e.Data.GetData(DataFormats.FileDrop)
            If Directory.Exists(Ipath(0)) Then
                ' On ne traite que les fichiers
            Else
                ' Afficher le "filigrane"
                With My.Settings
                    .img_Logo = Ipath(0)
                    .Save()
                    Afficher_Miniature_filigrane(.img_Logo)
                End With
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub PictureBox_Logo_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PictureBox_Logo.DragEnter
        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else : e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ComboBox_Filigrane_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Filigrane.SelectedIndexChanged
        With My.Settings
            .cmb_filigrane = ComboBox_Filigrane.SelectedIndex
            .Save()
        End With
    End Sub

#End Region

    Private Sub Change_45()
        Me.Cursor = Cursors.WaitCursor
        With My.Settings
            If My.Settings.b_filigrane45 Then
                ' Pour permettre l'utilisation de la function dans les 2 sens
                b_stop = False
                bb_imagemagick = False
                ' appel fonction
                Rotate_image(.img_Logo)
                ' When the rotated file exists, this also makes it the saved img_Logo.
                Afficher_Miniature_filigrane(.img_Logo_45)
                ' Remettre a l'état initial
                b_stop = True
                bb_imagemagick = True
            Else
                ' The unrotated logo is found by swapping the folder segment, e.g.
                ' C:\a\Logo_45\x.png becomes C:\a\Logo\x.png. Replace is case-sensitive here, and
                ' a path without "\Logo_45\" is returned unchanged.
                .img_Logo = Replace(.img_Logo_45, IO.Path.DirectorySeparatorChar & "Logo_45" & IO.Path.DirectorySeparatorChar, IO.Path.DirectorySeparatorChar & "Logo" & IO.Path.DirectorySeparatorChar)
                Afficher_Miniature_filigrane(.img_Logo)
            End If
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub CheckBox_45_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_45.CheckedChanged
    End Sub

    Private Sub CheckBox_45_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_45.Click
        With My.Settings
            .b_filigrane45 = CheckBox_45.Checked
            .Save()
        End With

        Change_45()
    End Sub

    Private Sub TB_Opacity_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_Opacity.Scroll
        With My.Settings
            ' Scroll fires only on user moves, and every step saves the settings.
            .Transparence_filigrane = TB_Opacity.Value
            .Save()
        End With
        Profil_Perso()	        ' Recup les settings et rafraichit l'interface
    End Sub

    Private Sub TB_Taille_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_Taille.Scroll
        With My.Settings
            .Filigrane_Size = TB_Taille.Value
            .Save()
        End With
        Profil_Perso()	        ' Recup les settings et rafraichit l'interface
    End Sub

#Region "Filtres"

    Private Sub TB_Filtre_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_Filtre.Scroll
        With My.Settings
            .Transparence_filtre = TB_Filtre.Value
            .Save()
        End With
        Profil_Perso()	        ' Recup les settings et rafraichit l'interface
    End Sub

    Private Sub CheckBox_Filtre_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Filtre.CheckedChanged
    End Sub

    Private Sub CheckBox_Filtre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Filtre.Click
        With My.Settings
            .b_filtre = CheckBox_Filtre.Checked
            .Save()
        End With
        Profil_Perso()	' Recupère les settings et rafraichit l'interface
        ' Runs after Profil_Perso so the preview reflects the new b_filtre; when it is off, the
        ' filter thumbnail falls back to the placeholder and the slider is disabled.
        Afficher_Premiere_Image_et_Filtre()
    End Sub

    Private Sub Choisir_filtre()
        Try
            With OFD
                .Title = "ImagesMixer"
                .FileName = ""
                If File.Exists(My.Settings.img_Filtre) Then
                    .InitialDirectory = Path.GetDirectoryName(My.Settings.img_Filtre)    ' Récupère le chemin de sortie
                Else : .InitialDirectory = My.Settings.OutputDir    ' Récupère le chemin de sortie
                End If

                'Filtrer le type de fichiers à afficher, ici, les images
                .Filter = "Images|*.bmp;*.jpeg;*.jpg;*.png;*.gif"
                .Multiselect = False
            End With

            'Afficher la boite de dialogue
            If OFD.ShowDialog() = DialogResult.OK Then
                ' Ajout nom image
                With My.Settings
                    .img_Filtre = OFD.FileName
                    .Save()

                    ' Affichage du filtre ds 1er cadre
                    Afficher_Premiere_Image_et_Filtre()
                End With
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Btn_filtre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_filtre.Click
        Choisir_filtre()
        ' The preview is refreshed again even when the dialog was cancelled.
        Afficher_Premiere_Image_et_Filtre()
    End Sub

#End Region

    ' Lance le traitement des images
    Private Sub Button_Mixer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Mixer.Click
        Dim cpt2 As Integer
        ' Each loop is limited to 5 kill attempts so a process that does not end cannot hang the
        ' click.
        Do Until Nb_processus("convert") <= 0 Or cpt2 >= 5
            Tuer_processus("convert")
            cpt2 += 1
        Loop
        cpt2 = 0
        Do Until Nb_processus("composite") <= 0 Or cpt2 >= 5
            Tuer_processus("composite")
            cpt2 += 1
        Loop

        cpt2 = 0
        Do Until Nb_processus("mogrify") <= 0 Or cpt2 >= 5
            Tuer_processus("mogrify")
            cpt2 += 1
        Loop

        ' Control values are saved before the run so the choices are also restored on the next
        ' launch.
        With My.Settings
            .b_convertir = CheckBox_Convert.Checked
            .b_redimentionner = CheckBox_Redim.Checked
            .b_renommer = CheckBox_Renommer.Checked
            .b_effect = CheckBox_Effect.Checked
            .b_animGIF = CheckBox_AnimGIF.Checked

            .b_filtre = CheckBox_Filtre.Checked
            .b_filigrane = CheckBox_Filigrane.Checked

            .cmb_convertir = ComboBox_Convertir.SelectedIndex
            .val_redimentionner = NumericUpDown_Redim.Value
            .cmb_effect = ComboBox_Effect.SelectedIndex
            .Img_Name = TextBox_Renommer.Text
            .Img_digit_NB = NumericUpDown_NB_digit.Value
            .Img_digit_start = NumericUpDown_Start_Digit.Value
            .Temps_AnimGIF = Delay_AnimGIF.Value
            .Filigrane_Size = TB_Taille.Value
            .Transparence_filigrane = TB_Opacity.Value
            .cmb_filigrane = ComboBox_Filigrane.SelectedIndex
            .Save()
        End With

        ' The same button starts and stops: a click while b_stop is False sets it to True and
        ' starts nothing.
        If b_stop = True Then
            b_stop = False
        Else
            b_stop = True
        End If

        If b_stop = False Then
            Mixer()	' Traiter les images
        End If
    End Sub

    ' Renvoi la taille minimale par rapport à la taille image de départ et celle de la cible
    Private Function Image_size_min(ByVal img_size As String, ByVal img_ref As String) As String
        Dim img_tmp() As String = Split(img_size, "x")
        Dim img_ref_tmp() As String = Split(img_ref, "x")
        Dim img_r As String


        ' Per axis the smaller of source and target is kept; a target axis of "0" means no limit.
        ' "800x600" against "640x0" gives "640x600". Both strings must contain "x", otherwise
        ' index 1 throws.
        If img_ref_tmp(0) = "0" Then
            img_r = img_tmp(0)
        Else
            If Val(img_tmp(0)) < Val(img_ref_tmp(0)) Then
                img_r = img_tmp(0)
            Else
                img_r = img_ref_tmp(0)
            End If
        End If

        If img_ref_tmp(1) = "0" Then
            img_r = img_r & "x" & img_tmp(1)
        Else
            If Val(img_tmp(1)) < Val(img_ref_tmp(1)) Then
                img_r = img_r & "x" & img_tmp(1)
            Else
                img_r = img_r & "x" & img_ref_tmp(1)
            End If
        End If

        Return img_r

    End Function

    ' Renvoi la taille redimensionnée de l'image de départ selon la largeur choisie
    Private Function Image_size_redim(ByVal img_source As String) As String
        ' d'abord comparer la largeur ds la liste déroulante
        ' si la largeur existe --> ca se fait tout seul --> l'image est plus petite
        ' si la largeur n'existe pas, on mets la largeur max de la tailee du comBobox
        Dim img_r As String = "0x0"      ' renvoi 0x0 si la taille n'existe pas

        ' 1 récup taille img source
        If File.Exists(img_source) Then
            ' "0x0" is kept when the file is missing, and it is returned as the signal that no
            ' size is known.
            img_r = ModuleImageMagick.Size_Image(img_source)
        End If

        ' 2 Calcul proportionnel à la taille dispo
        If img_r <> "0x0" Then
            Dim img_wh() As String
            Dim img_w As Integer
            Dim img_h As Integer
            Dim img_dl As Double
            Try
                img_wh = Split(img_r, "x")
                img_w = CInt(img_wh(0))
                img_h = CInt(img_wh(1))
                ' The height keeps the source ratio: 4000x3000 with a chosen width of 800 gives a
                ' ratio of 0.75 and returns "800x600".
                img_dl = img_h / img_w

                img_r = Convert.ToInt32(NumericUpDown_Redim.Value) & "x" & CInt(NumericUpDown_Redim.Value * img_dl)
                Return img_r
            Catch ex As Exception
                ' If parsing fails before the new size is built, the source size read above is
                ' returned unchanged.
                Return img_r
            End Try
        Else
            Return img_r
        End If

    End Function

    ' Positionner le tag
    Private Sub Position_Tag_ComboBox(ByVal position As String, ByRef Tag_posX As Integer, ByRef Tag_posY As Integer)
        ' Edge positions get a 20 px margin on their edge axes and 0 on their centred axes. An
        ' unknown name leaves both ByRef values untouched.
        Select Case position
            Case "Northwest"
                Tag_posX = 20
                Tag_posY = 20
            Case "North"
                Tag_posX = 0
                Tag_posY = 20
            Case "Northeast"
                Tag_posX = 20
                Tag_posY = 20
            Case "Center"
                Tag_posX = 0
                Tag_posY = 0
            Case "Southwest"
                Tag_posX = 20
                Tag_posY = 20
            Case "South"
                Tag_posX = 0
                Tag_posY = 20
            Case "Southeast"
                Tag_posX = 20
                Tag_posY = 20
            Case "West"
                Tag_posX = 20
                Tag_posY = 0
            Case "East"
                Tag_posX = 20
                Tag_posY = 0
        End Select
    End Sub

    ' Pas avec la function ci-dessus pour ne pas réutiliser les pos
    Private Function Position_Tag_Tous(ByVal num As Integer, ByRef Tag_posX As Integer, ByRef Tag_posY As Integer) As String
        Dim pos As String = ""

        ' The offsets follow a 3x3 grid read row by row: X is 0 for 2, 5 and 8, and Y is 0 for 4,
        ' 5 and 6. A num outside 1..9 returns "" and leaves the offsets untouched.
        Select Case num
            Case 1
                pos = Magick_Gravity(1)
                Tag_posX = 20
                Tag_posY = 20
            Case 2
                pos = Magick_Gravity(2)
                Tag_posX = 0
                Tag_posY = 20
            Case 3
                pos = Magick_Gravity(3)
                Tag_posX = 20
                Tag_posY = 20
            Case 4
                pos = Magick_Gravity(8)
                Tag_posX = 20
                Tag_posY = 0
            Case 5
                pos = Magick_Gravity(4)
                Tag_posX = 0
                Tag_posY = 0
            Case 6
                pos = Magick_Gravity(9)
                Tag_posX = 20
                Tag_posY = 0
            Case 7
                pos = Magick_Gravity(5)
                Tag_posX = 20
                Tag_posY = 20
            Case 8
                pos = Magick_Gravity(6)
                Tag_posX = 0
                Tag_posY = 20
            Case 9
                pos = Magick_Gravity(7)
                Tag_posX = 20
                Tag_posY = 20
        End Select
        Return pos
    End Function

End Class
