' Mixer builds a batch of ImageMagick steps for the images listed in Ipath. For each image it
' chains a conversion or copy, a resize, an animated-GIF crop, an effect, a transparency
' replacement, a filter and a watermark, all through ModuleImageMagick helpers. Each step reads
' Lib_file_convert and writes img_append_dest, so later steps build on earlier output. Timer1_Tick
' then runs the recorded steps by index through ModulePrincipal.Exec_ImageMagick, one at a time,
' waiting while convert, composite or mogrify processes are running. The shared b_stop flag aborts
' both stages, Fin_Traitement restores the idle UI, and Changer_output_directory sets the out, gif
' and tmp folders the run writes into.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Drawing.Imaging

Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form

    Private Sub Mixer()
        Try

            Dim Taille_redim As String = "0x0"
            Dim s_tmp As String = "0x0"
            Dim i_mixer As Integer
            Dim _intersection As String = "0x0"
            Dim b_existimage As Boolean = False
            Dim Lib_file_convert As String
            Dim img_append_dest As String
            Dim ext_img_convert As String = Nothing
            Dim img_trans_x As Integer
            Dim img_trans_Y As Integer
            Dim i_x As Integer
            Dim img_gravity As String
            Dim img_source As String
            Dim s_format_digit As String
            Dim i As Integer
            Dim s_n_anim_gif As String
            Dim b_filigrane As Boolean = True
            Dim b_resize_filtre As Boolean = True
            Dim b_anim_repage As Boolean = False
            Dim b_Anim_Redim As Boolean = False

            ' The UI is locked before anything else so a second run cannot start while this one is
            ' building the step list.
            Button_Select.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            Timer1.Enabled = False
            ' Empties ModuleImageMagick's step table and the frame list Img_dest so steps from a
            ' previous run are never replayed by Timer1_Tick.
            ModuleImageMagick.nb_imagemagick = 0
            ReDim ModuleImageMagick.tb_imagemagick(ModuleImageMagick.nb_imagemagick)
            Nb_Img_dest = 0
            ReDim Img_dest(Nb_Img_dest)
            If Ipath.Length > 0 Then   ' si on a bien sélectionné un image
                ' With at least one path selected, the status bar shows the working text and the
                ' Mixer button becomes a stop button. DoEvents lets both repaint before the long
                ' loop.
                ToolStripStatusLabel_nb.Text = lang(21) & "..."
                Button_Mixer.BackgroundImage = My.Resources._stop
                Button_Mixer.Text = lang(44)
                Application.DoEvents()
                s_format_digit = Nothing
                ' Builds a zero mask as long as the digit count. For example, NB_digit 3 gives
                ' "000", which Format later uses to pad the rename counter.
                For i_mixer = 1 To NumericUpDown_NB_digit.Value
                    s_format_digit = s_format_digit & "0"
                Next

                img_source = Ipath(0)
                ' The output folder is checked only when the first selected image exists. A
                ' missing folder opens the folder dialog, and cancelling that dialog sets b_stop.
                If File.Exists(img_source) Then

                    If Directory.Exists(My.Settings.OutputDir) Then

                    Else
                        Changer_output_directory()
                    End If
                End If
                ' b_stop is True here when the folder dialog was cancelled: the idle UI comes back.
                If b_stop = True Then
                    Fin_Traitement()
                Else


                    ' Calcul des tailles des image en fonction des demandes de l'utilisateur
                    ' on garde toujours la taille de la première image pour tout redimensionné (si redim true)
                    ' on recupère l'intersection de toutes les images si l'on veut faire des anim gif (sauf si redim true)
                    If My.Settings.b_animGIF = True Then
                        ' The user's answer about keeping GIF transparency is saved in settings.
                        ' It is read again further down to decide whether transparent pixels are
                        ' replaced by white.
                        If MsgBox(lang(63), vbYesNo + vbInformation) = vbYes Then
                            My.Settings.b_gif_tranparence = True    ' ne pas supprimer la transparence lors de la réduction de couleur
                        Else
                            My.Settings.b_gif_tranparence = False   ' supprimer la transparence lors de la réduction de couleur
                        End If
                        My.Settings.Save()

                        ' Collects a size string "WxH" for every existing frame, the resized size
                        ' when resizing is on, and folds it into _intersection through
                        ' Image_size_min. The result is used below as the common crop size.
                        For i_mixer = 0 To Ipath.Length - 1
                            img_source = Ipath(i_mixer)
                            If File.Exists(img_source) Then
                                If My.Settings.b_redimentionner = True Then
                                    Taille_redim = Image_size_redim(img_source)
                                Else
                                    Taille_redim = ModuleImageMagick.Size_Image(img_source)
                                End If
                                _intersection = Image_size_min(Taille_redim, _intersection)
                            End If
                        Next

                        ' The guard tests the last path seen by the loop. The width part of
                        ' _intersection goes to NumericUpDown_Redim, whose ValueChanged handler
                        ' lifts anything under 100 to 100.
                        If File.Exists(img_source) Then
                            Dim a_s As String() = Split(_intersection, "x")
                            NumericUpDown_Redim.Value = CInt(a_s(0))
                            ' Both flags stay False in GIF mode because every frame is cropped to
                            ' the same _intersection size.
                            b_Anim_Redim = False
                            b_anim_repage = False
                        End If

                    Else  ' si pas d'anim gif
                        ' Outside GIF mode, each image's size is compared with the first one. The
                        ' first mismatch sets both flags and ends the scan. For example, 800x600
                        ' followed by 640x480 makes both True.
                        s_tmp = "0x0"

                        img_source = Ipath(0)
                        If File.Exists(img_source) Then
                            s_tmp = ModuleImageMagick.Size_Image(img_source)
                            For i_mixer = 1 To Ipath.Length - 1
                                img_source = Ipath(i_mixer)
                                If File.Exists(img_source) Then
                                    Taille_redim = ModuleImageMagick.Size_Image(img_source)
                                End If
                                If s_tmp <> Taille_redim Then
                                    b_Anim_Redim = True
                                    b_anim_repage = True
                                    Exit For
                                End If
                            Next

                        End If
                    End If


                    ' Main pass: one set of steps per non-empty path, with a b_stop check between
                    ' stages so a stop request ends the batch early.
                    For i_mixer = 0 To Ipath.Length - 1
                        If Ipath(i_mixer) <> Nothing Then
                            img_source = Ipath(i_mixer)
                            ' A missing file calls Fin_Traitement, which sets b_stop, so the check
                            ' just below leaves the loop.
                            If File.Exists(img_source) Then
                                Taille_redim = ModuleImageMagick.Size_Image(img_source)
                            Else
                                ' fichier inconnu ??
                                Fin_Traitement()
                            End If
                            If b_stop = True Then
                                Exit For
                            End If
                            ' on modifie le nom de l'image de sortie
                            If My.Settings.b_renommer = True Then
                                b_existimage = True
                                Lib_file_convert = TextBox_Renommer.Text & Format(NumericUpDown_Start_Digit.Value + i_mixer, s_format_digit)
                            Else
                                Lib_file_convert = IO.Path.GetFileNameWithoutExtension(img_source)
                            End If

                            ' The target path is in the out folder and keeps the source extension.
                            ' An existing file there is deleted first so the new run's steps do
                            ' not start from a stale output.
                            img_append_dest = Repertoire_out & Lib_file_convert & Path.GetExtension(img_source)
                            If File.Exists(img_append_dest) Then
                                File.Delete(img_append_dest)
                            End If
                            If b_stop = True Then
                                Exit For
                            End If
                            ' on converti l'image si necessaire
                            If My.Settings.b_convertir = True Then
                                b_existimage = True
                                ' Maps the saved format index to an extension: 0 bmp, 1 gif, 2
                                ' jpg, 3 png. Any other index falls back to .jpg, and the target
                                ' path is rebuilt with that extension.
                                Select Case My.Settings.cmb_convertir
                                    Case 0
                                        ext_img_convert = ".bmp"
                                    Case 1
                                        ext_img_convert = ".gif"
                                    Case 2
                                        ext_img_convert = ".jpg"
                                    Case 3
                                        ext_img_convert = ".png"
                                    Case Else
                                        ext_img_convert = ".jpg"
                                End Select
                                img_append_dest = Repertoire_out & Lib_file_convert & ext_img_convert
                                ModuleImageMagick.Convertir(img_source, img_append_dest, lang(59) & " - " & lang(0) & " " & ext_img_convert)
                            Else
                                ' Without conversion, the source is still passed through Convertir
                                ' to the out path, so every later step has a file in out to work
                                ' on.
                                ModuleImageMagick.Convertir(img_source, img_append_dest, lang(59) & " - " & lang(61))
                            End If
                            ' From here on, Lib_file_convert holds the full path of the working
                            ' file. Each later stage reads it and writes img_append_dest, which
                            ' keeps the chain on one file.
                            Lib_file_convert = img_append_dest

                            If b_stop = True Then
                                Exit For
                            End If
                            ' on redimentionne l'image si necessaire
                            If My.Settings.b_redimentionner = True Then
                                b_existimage = True
                                ' The resize size is computed from the original source, not from
                                ' the converted file. Taille_redim then carries that size into the
                                ' effect labels, filter and watermark.
                                Taille_redim = Image_size_redim(img_source)
                                ModuleImageMagick.Image_resize(Lib_file_convert, Taille_redim, img_append_dest, lang(59) & " - " & lang(1) & " " & Taille_redim)
                                Lib_file_convert = img_append_dest
                            End If

                            ' Every GIF frame is cropped to the common _intersection size, and
                            ' Taille_redim takes that size so the later stages size themselves to
                            ' the frame.
                            If My.Settings.b_animGIF = True Then
                                ModuleImageMagick.Image_crop(Lib_file_convert, _intersection, img_append_dest, "GIF - " & lang(60))
                                Taille_redim = _intersection
                                Lib_file_convert = img_append_dest
                            End If
                            If b_stop = True Then
                                Exit For
                            End If
                            ' on creer un effet si necessaire
                            If My.Settings.b_effect = True Then
                                b_existimage = True
                                ' The effect index picks the ImageMagick helper. Indices 7 and 8
                                ' also receive the current size. An index outside 0 to 10 queues
                                ' nothing, and Lib_file_convert still points at the output file.
                                Select Case My.Settings.cmb_effect
                                    Case 0
                                        ModuleImageMagick.Monochrome_image(Lib_file_convert, img_append_dest, lang(41) & " - " & Lang_Effect(0) & " " & Taille_redim)
                                    Case 1
                                        ModuleImageMagick.Noir_et_blanc(Lib_file_convert, img_append_dest, lang(41) & " - " & Lang_Effect(1) & " " & Taille_redim)
                                    Case 2
                                        ModuleImageMagick.Sepia(Lib_file_convert, img_append_dest, lang(41) & " - " & Lang_Effect(2) & " " & Taille_redim)
                                    Case 3
                                        ModuleImageMagick.Border1_image(Lib_file_convert, img_append_dest, lang(41) & " - " & Lang_Effect(3) & " " & Taille_redim)
                                    Case 4
                                        ModuleImageMagick.Border2_image(Lib_file_convert, img_append_dest, lang(41) & " - " & Lang_Effect(4) & " " & Taille_redim)
                                    Case 5
                                        ModuleImageMagick.Ombre_image(Lib_file_convert, img_append_dest, lang(41) & " - " & Lang_Effect(5) & " " & Taille_redim)
                                    Case 6
                                        ModuleImageMagick.Cartoon_image(Lib_file_convert, img_append_dest, lang(41) & " - " & Lang_Effect(6) & " " & Taille_redim)
                                    Case 7
                                        ModuleImageMagick.Roundit1_image(Taille_redim, Lib_file_convert, img_append_dest, lang(41) & " - " & Lang_Effect(7) & " " & Taille_redim)
                                    Case 8
                                        ModuleImageMagick.Roundit2_image(Taille_redim, Lib_file_convert, img_append_dest, lang(41) & " - " & Lang_Effect(8) & " " & Taille_redim)
                                    Case 9
                                        ModuleImageMagick.Pencil_image(Lib_file_convert, img_append_dest, lang(41) & " - " & Lang_Effect(9) & " " & Taille_redim)
                                    Case 10
                                        ModuleImageMagick.Polaroid_image(Lib_file_convert, img_append_dest, lang(41) & " - " & Lang_Effect(10) & " " & Taille_redim)
                                End Select
                                Lib_file_convert = img_append_dest
                            End If


                            ' In GIF mode with transparency kept, nothing is queued. Otherwise a
                            ' step replacing transparent pixels with white is added.
                            If My.Settings.b_animGIF = True Then
                                If My.Settings.b_gif_tranparence = True Then
                                    ' mode GIF84a
                                Else
                                    ' mode GIF87a
                                    ' rempalcement des pixels transparent par du blanc
                                    ModuleImageMagick.Image_remplacer_transparence_par_couleur(Lib_file_convert, "rgb(255,255,255)", img_append_dest, "GIF - " & lang(62))
                                    Lib_file_convert = img_append_dest
                                End If
                            End If
                            If b_stop = True Then
                                Exit For
                            End If
                            ' on creer un filtre si necessaire
                            If My.Settings.b_filtre And TB_Filtre.Enabled = True Then
                                b_existimage = True
                                ' The first image is always called with b_resize_filtre True. After
                                ' that it takes b_Anim_Redim, which is True only when the source
                                ' sizes differ. In GIF mode b_Anim_Redim is always False, so only
                                ' the first frame gets True.
                                ModuleImageMagick.Filtre_image(b_resize_filtre, Taille_redim, My.Settings.img_Filtre, img_append_dest)
                                b_resize_filtre = b_Anim_Redim
                                Lib_file_convert = img_append_dest
                            End If
                            If b_stop = True Then
                                Exit For
                            End If
                            ' The watermark scale passed on is Filigrane_Size times 10, for
                            ' example 5 becomes 50. The offsets and i_x are reset for each image
                            ' before the position helpers fill them.
                            If My.Settings.b_filigrane And TB_Opacity.Enabled = True Then
                                ' on créer des filigranes si necessaire
                                b_existimage = True
                                img_trans_x = 0
                                img_trans_Y = 0
                                i_x = 1
                                Select Case My.Settings.cmb_filigrane

                                    ' A positive saved index places one logo at the gravity chosen
                                    ' in ComboBox_Filigrane. Position_Tag_ComboBox fills the x and
                                    ' y offsets for that gravity. The 45 setting chooses the
                                    ' alternate logo image.
                                    Case Is > 0 ' filigrane de la liste déroulante
                                        img_gravity = Magick_Gravity(ComboBox_Filigrane.SelectedIndex)
                                        Position_Tag_ComboBox(img_gravity, img_trans_x, img_trans_Y)
                                        If My.Settings.b_filigrane45 = True Then
                                            ModuleImageMagick.Tag_image(b_filigrane, Taille_redim, My.Settings.img_Logo_45, My.Settings.Filigrane_Size * 10, img_gravity, Lib_file_convert, img_append_dest, img_trans_x, img_trans_Y, i_x)
                                        Else
                                            ModuleImageMagick.Tag_image(b_filigrane, Taille_redim, My.Settings.img_Logo, My.Settings.Filigrane_Size * 10, img_gravity, Lib_file_convert, img_append_dest, img_trans_x, img_trans_Y, i_x)
                                        End If
                                    Case Else ' tous les filigrane

                                        ' Index 0 or lower stamps the logo at all nine positions
                                        ' from Position_Tag_Tous, and only while Filigrane_Size is
                                        ' under 10. Input and output are both img_append_dest so
                                        ' each stamp stacks onto the previous one.
                                        If My.Settings.Filigrane_Size < 10 Then

                                            ' affichage de tous les filigranes
                                            For i = 1 To 9
                                                If b_stop = True Then
                                                    Exit For
                                                End If
                                                img_gravity = Position_Tag_Tous(i, img_trans_x, img_trans_Y)
                                                If My.Settings.b_filigrane45 = True Then
                                                    ModuleImageMagick.Tag_image(b_filigrane, Taille_redim, My.Settings.img_Logo_45, My.Settings.Filigrane_Size * 10, img_gravity, img_append_dest, img_append_dest, img_trans_x, img_trans_Y, i_x)
                                                Else
                                                    ModuleImageMagick.Tag_image(b_filigrane, Taille_redim, My.Settings.img_Logo, My.Settings.Filigrane_Size * 10, img_gravity, img_append_dest, img_append_dest, img_trans_x, img_trans_Y, i_x)
                                                End If
                                                ' Only the first of the nine stamps receives
                                                ' b_filigrane True. The later ones get False.
                                                b_filigrane = False
                                            Next
                                        End If
                                End Select
                                ' on recupère l'image créée pour faire un effet s'il y'a lieu et on la déplace dans le repertoire "out"
                                Lib_file_convert = img_append_dest
                                ' After the first image, b_filigrane follows b_anim_repage. It is
                                ' True for later images only when source sizes differ outside GIF
                                ' mode, and it is always False in GIF mode.
                                b_filigrane = b_anim_repage
                            End If
                            If b_stop = True Then
                                Exit For
                            End If
                            ' on creer un gif anim si necessaire
                            If My.Settings.b_animGIF = True Then
                                b_existimage = True
                                ' Img_dest is used from index 1. Index 0 stays empty because the
                                ' counter is incremented before each store. Frames are kept in
                                ' processing order.
                                Nb_Img_dest += 1
                                ReDim Preserve Img_dest(Nb_Img_dest)
                                Img_dest(Nb_Img_dest) = img_append_dest
                            End If
                        End If
                    Next
                    ' b_existimage stays False unless at least one of rename, convert, resize,
                    ' effect, filter, watermark or GIF options ran. In that case the count label
                    ' is refreshed, a message is shown and the run ends.
                    If b_existimage = False Then
                        ' aucune image sélectionnée, pas de traitement
                        Label_Nb_Fich.Text = lang(40) & Nb_ipath
                        MsgBox(lang(19), vbExclamation)
                        Fin_Traitement()
                    Else
                        If My.Settings.b_animGIF = True Then
                            s_n_anim_gif = ""
                            For i_mixer = 1 To Nb_Img_dest
                                ' Builds a space-separated list of quoted frame paths, for example
                                ' "a.gif" "b.gif" with a trailing space. Convertir_AnimGIF
                                ' receives it with the first frame, the delay and the gif folder.
                                s_n_anim_gif = s_n_anim_gif & Chr(34) & Img_dest(i_mixer) & Chr(34) & " "
                            Next
                            If Repertoire_gif <> Nothing Then

                                ' On créer l'image anim GIF
                                b_existimage = True
                                Application.DoEvents()
                                ModuleImageMagick.Convertir_AnimGIF(Img_dest(1), s_n_anim_gif, Delay_AnimGIF.Value, Repertoire_gif)
                                ' la commande imagemagick se lance dans le timer
                            End If
                        End If
                        ' The recorded steps are listed in ListView_Traitement before asking.
                        ' Timer1_Tick later selects rows by the same indices.
                        ModuleImageMagick.Lv_Afficher(ListView_Traitement)
                        ' Yes shows the loading animation and starts Timer1, which runs the steps.
                        ' No ends the run, and the recorded steps are never executed.
                        If MsgBox(lang(45), vbYesNo + vbInformation, Application.ProductName) = vbYes Then
                            PictureBox_image_traitement.BackgroundImage = Nothing
                            PictureBox_image_traitement.Image = My.Resources.gif_load
                            PictureBox_image_traitement.SizeMode = PictureBoxSizeMode.CenterImage
                            Application.DoEvents()
                            Timer1.Enabled = True
                            ' la suite du traitement se déroule dans le timer
                        Else
                            Fin_Traitement()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' On any error the button, cursor and timer go back to idle and b_stop is set. Unlike
            ' Fin_Traitement, the status text and progress bar are left as they were.
            b_stop = True
            Me.Cursor = Cursors.Default
            Button_Mixer.BackgroundImage = My.Resources.ok
            Button_Mixer.Text = lang(43)
            Button_Select.Enabled = True
            Timer1.Enabled = False
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the form to its idle state. Setting b_stop here is what Mixer's loop and Timer1_Tick
    ''' test to stop. The progress bar goes back to a 0 of 100 scale.
    ''' </summary>
    Private Sub Fin_Traitement()
        Timer1.Enabled = False
        b_stop = True
        Me.Cursor = Cursors.Default
        Button_Mixer.BackgroundImage = My.Resources.ok
        Button_Mixer.Text = lang(43)
        Button_Select.Enabled = True
        ToolStripStatusLabel_nb.Text = lang(20)
        ToolStripProgressBar_ImageMixer.Maximum = 100
        ToolStripProgressBar_ImageMixer.Value = 0

        Button_Select.Focus()
    End Sub

    ''' <summary>
    ''' After the folder dialog, a process is started with the folder path as its file name, which
    ''' the Windows shell opens as a folder window. Close only releases the Process object, and any
    ''' error is ignored.
    ''' </summary>
    Private Sub Button_Out_Click(sender As Object, e As EventArgs) Handles Button_Out.Click
        Changer_output_directory()
        'chargement du répertoire de destination dans l'explorer
        Try
            If Directory.Exists(Good_DIR(My.Settings.OutputDir)) Then
                Dim newProcess As New Process
                newProcess.StartInfo.FileName = Good_DIR(My.Settings.OutputDir)
                newProcess.Start()
                newProcess.Close()
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' On OK, both OutputDir and Old_OutputDir store the chosen path, and out, gif and tmp
    ''' subfolders are derived from it and created. Cancelling sets b_stop, which makes Mixer end
    ''' through Fin_Traitement.
    ''' </summary>
    Private Sub Changer_output_directory()
        '  sélection et affectation du répertoire de destination
        Try
            With FBD
                ' The dialog is rooted at the desktop and preselects the last folder used.
                .RootFolder = Environment.SpecialFolder.Desktop
                .SelectedPath = My.Settings.Old_OutputDir
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    My.Settings.Old_OutputDir = Good_DIR(.SelectedPath)
                    My.Settings.OutputDir = Good_DIR(.SelectedPath)
                    My.Settings.Save()
                    Repertoire_des = Good_DIR(My.Settings.OutputDir)
                    Repertoire_out = Good_DIR(Good_DIR(My.Settings.OutputDir) & "out")
                    Repertoire_gif = Good_DIR(Good_DIR(My.Settings.OutputDir) & "gif")
                    Repertoire_tmp = Good_DIR(Good_DIR(My.Settings.OutputDir) & "tmp")

                    Creation_repertoire(Repertoire_des)
                    Creation_repertoire(Repertoire_out)
                    Creation_repertoire(Repertoire_gif)
                    Creation_repertoire(Repertoire_tmp)

                Else
                    b_stop = True
                End If
            End With
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Returns the first file in ipath, without subfolders, that matches the pattern ext, in the
    ''' order GetFiles returns them. It returns Nothing when the folder is missing, ext is empty,
    ''' nothing matches, or an error occurs, and an error also shows a message.
    ''' </summary>
    Private Function Premier_fichier_repertoire(ByVal ipath As String, ByVal ext As String) As String
        ' on retourne le chemin du premier fichier trouvé dans le repertoire spécifier de type ext
        Try

            If Directory.Exists(ipath) And ext <> Nothing Then
                Dim b_einzeln As Boolean = False
                Dim einzelnDatei As String = Nothing
                Dim recherche As SearchOption = SearchOption.TopDirectoryOnly

                Dim diar As String() = Directory.GetFiles(ipath, ext, recherche)

                ' The loop exits after its first element, so it only takes diar(0) when the array
                ' is not empty.
                For Each fichier As String In diar
                    einzelnDatei = fichier
                    b_einzeln = True
                    Exit For
                Next
                If b_einzeln = True Then
                    Premier_fichier_repertoire = einzelnDatei
                Else
                    ' aucun fichier spécifié
                    Premier_fichier_repertoire = Nothing
                End If

            Else
                ' aucun fichier spécifié
                Premier_fichier_repertoire = Nothing
            End If

        Catch ex As Exception
            Premier_fichier_repertoire = Nothing
            MsgBox(ex.Message)
        End Try
    End Function

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Cette fonction gére la surcharge cpu
        Dim nb_convert As Integer
        Dim nb_composite As Integer
        Dim nb_mogrify As Integer
        Dim nb_total As Integer
        Try

            ' Static, so the queue position and the wait count survive between ticks. The
            ' position is reset to 0 when the queue ends.
            Static i_tmp As Integer = 0
            Static compteur_Tick As Integer
            Static nb_attente As Integer

            ' When bb_imagemagick is set, the running-process check happens only on every second
            ' tick, because compteur_Tick is cleared once it passes 1.
            If bb_imagemagick = True Then
                compteur_Tick += 1
                If compteur_Tick > 1 Then
                    compteur_Tick = 0
                    nb_convert = Nb_processus("convert")
                    nb_composite = Nb_processus("composite")
                    nb_mogrify = Nb_processus("mogrify")
                    nb_total = nb_convert + nb_composite + nb_mogrify
                    ' The next step is started only when no convert, composite or mogrify process
                    ' is counted and the table has steps. Otherwise the wait counter grows.
                    If nb_total = 0 And ModuleImageMagick.nb_imagemagick > 0 Then
                        ModulePrincipal.Exec_ImageMagick(i_tmp)
                        With ListView_Traitement
                            ' Highlights and scrolls to the step just started. The selection is
                            ' then cleared so only focus marks it. A failed scroll (Mono, list
                            ' with almost no height) is ignored so the step is not run again.
                            .Items(i_tmp).Focused = True
                            .Items(i_tmp).Selected = True
                            .Select()
                            Try
                                .EnsureVisible(i_tmp)
                            Catch ex As Exception
                            End Try
                            .Items(i_tmp).Selected = False
                        End With
                        ' Moves the queue position forward and clears the wait counter, so the
                        ' beep below only counts consecutive busy checks.
                        i_tmp += 1
                        nb_attente = 0
                    Else
                        nb_attente += 1
                        ' After 16 busy checks in a row, about 32 ticks, a beep signals the wait
                        ' and counting starts again.
                        If nb_attente > 15 Then
                            nb_attente = 0
                            Beep()
                        End If
                    End If
                End If
            End If

            ' While steps remain and no stop was asked, the busy UI is held. For example, with
            ' nb_imagemagick 4 after the first step has run, the status shows "(2/5)" and the bar
            ' shows 2 of 5.
            If i_tmp < ModuleImageMagick.nb_imagemagick And b_stop = False Then
                Me.Cursor = Cursors.WaitCursor
                Button_Mixer.BackgroundImage = My.Resources._stop
                Button_Mixer.Text = lang(44)
                Button_Select.Enabled = False
                ToolStripStatusLabel_nb.Text = lang(21) & " (" & i_tmp + 1 & "/" & ModuleImageMagick.nb_imagemagick + 1 & ")"
                ToolStripProgressBar_ImageMixer.Maximum = ModuleImageMagick.nb_imagemagick + 1
                ToolStripProgressBar_ImageMixer.Value = i_tmp + 1
            Else
                ' The queue is finished or stopped. The position is reset for the next run, and
                ' the finished GIF is shown only on a normal end with the AnimGIF box checked.
                i_tmp = 0
                If b_stop = False Then
                    If CheckBox_AnimGIF.Checked = True Then Afficher_image_GIF(Fich_Anim_Gif)
                End If
                Fin_Traitement()
                ' In rename mode, the start counter moves on by the number of images so the next
                ' batch keeps numbering. For example, 5 with 3 images gives 8, and it wraps to 0
                ' once the sum reaches the control's Maximum.
                If My.Settings.b_renommer = True Then
                    If NumericUpDown_Start_Digit.Value + Ipath.Length < NumericUpDown_Start_Digit.Maximum Then
                        NumericUpDown_Start_Digit.Value = (NumericUpDown_Start_Digit.Value + Ipath.Length)
                    Else
                        NumericUpDown_Start_Digit.Value = 0
                    End If
                End If
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Shows the file in the preview box if it exists. The size string is split on "x" into width
    ''' and height, and any error is reported in a message box.
    ''' </summary>
    Public Sub Afficher_image_GIF(ByVal img As String)
        Try
            If File.Exists(img) Then
                Dim s_Size As String = ModuleImageMagick.Size_Image(img)
                Dim i_X As Integer
                Dim I_Y As Integer
                Dim a_s As String() = Split(s_Size, "x")
                i_X = a_s(0)
                I_Y = a_s(1)

                With PictureBox_image_traitement
                    Dim Width As Integer = .Width
                    Dim Height As Integer = .Height


                    ' Image.FromFile keeps the GIF file locked while the image is displayed; the
                    ' previous preview is released once replaced.
                    Dim ancienne As Image = .Image
                    .Image = Image.FromFile(img)
                    If ancienne IsNot Nothing Then ancienne.Dispose()
                    ' An image smaller than the box in both dimensions is centered at its own
                    ' size. Otherwise Zoom fits it with its aspect ratio kept. For example, a
                    ' 400x300 box shows a 200x150 image centered and a 500x150 image zoomed.
                    If Width > .Image.Width And Height > .Image.Height Then
                        .SizeMode = PictureBoxSizeMode.CenterImage
                    Else
                        .SizeMode = PictureBoxSizeMode.Zoom
                    End If
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub NumericUpDown_Redim_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown_Redim.ValueChanged
        ' Sets a floor of 100 for the resize value, which also covers the width written from
        ' _intersection in GIF mode.
        If NumericUpDown_Redim.Value < 100 Then
            NumericUpDown_Redim.Value = 100
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
