' Main window of an image batch tool. It loads saved settings into its checkboxes, combos and
' sliders, and saves each change the user makes back to My.Settings straight away. Load sets the
' window size and position, picks the language, applies the translated texts and then applies the
' stored profile. Shown then builds the output folder tree. The profile menus each write a set of
' presets and call Select_Profil to push them into the controls, while any manual option change
' moves the form to custom profile 5 through Profil_Perso.
Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form

    Public Sub New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The order of steps matters here: the language arrays are filled first, then Changer_lang
    ''' rebuilds the combo items, and only then does Select_Profil set SelectedIndex values, which
    ''' need those items to exist.
    ''' </summary>
    Private Sub FormPrincipal_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim _langue As String

        Dim lg_langue() As String 'langue enregistrée

        ' The form stays hidden while it is resized, moved and translated, so the user never sees
        ' the intermediate states; Me.Show near the end displays it again.
        Me.Hide()

        Me.Text = "ImagesMixer " & My.Application.Info.Version.ToString

        ' 490x597 is the same size that MAJ_Affichage uses for display mode 0, and the
        ' MAJ_Affichage call below may replace it.
        Me.Size = New System.Drawing.Size(490, 597)

        'Settings setting point bottom left
        Me.Top = Screen.PrimaryScreen.WorkingArea.Height - Me.Height
        ' Top is measured from the working-area height and Left from the full screen width, which
        ' places the window bottom-right; for example, a 1040-high working area gives Top 1040 -
        ' 597 = 443, and a 1920-wide screen gives Left 1920 - 490 = 1430.
        Me.Left = Screen.PrimaryScreen.Bounds.Width - Me.Width

        Nb_ipath = 0
        ' Ipath starts as a one-element array holding an empty string, so Ouvrir_Images can read
        ' Ipath(0) before any image is loaded; File.Exists on that empty entry is False, so it
        ' uses the other folder choices.
        ReDim Ipath(Nb_ipath)

        Ipath(Nb_ipath) = ""

        With My.Settings

            ' The display mode can resize, move or maximize the window, overriding the size and
            ' position set above.
            MAJ_Affichage(.Affichage)

            'Get language
            If .Choix_lang = "" Then

                ' When the returned string has the form "fr-CA", element 0 is the two-letter
                ' language part, here "fr".
                lg_langue = Split(GetOSLanguage(), "-")

                ' On the first run, any system language other than French falls back to English;
                ' the choice is saved, so this branch is skipped while Choix_lang stays non-empty.
                If lg_langue(0) = "fr" Then
                    .Choix_lang = "fr"
                    Language_fr()
                Else
                    .Choix_lang = "en"
                    Language_En()
                End If
                .Save()
            End If

            _langue = .Choix_lang

            ' This runs at every launch, and any stored value other than "fr" is treated as
            ' English.
            Select Case _langue
                Case "fr"
                    Language_fr()
                Case Else
                    Language_En()
            End Select

            'changing name
            Changer_lang()

            'checkboxes
            Select_Profil(.Profil)

        End With

        Button_Select.AllowDrop = True
        PictureBox_Logo.AllowDrop = True

        Lv_colonnes(ListView_Traitement, ImageList_traitement)

        Me.Show()

        ' Fin_Traitement is also called at the end of Changer_lang, Select_Profil and
        ' Profil_Perso, after each state change.
        Fin_Traitement()

    End Sub

    ''' <summary>
    ''' Runs once the window is visible; every working folder comes from the OutputDir setting, and
    ''' the Repertoire_* variables it sets are used later by the profile menus.
    ''' </summary>
    Private Sub FormPrincipal_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        Dim fichier_chemin As String

        ' Element 0 of the command-line arguments is the executable's path, and its folder holds
        ' the bundled "filters" and "Logo" folders that are copied below.
        fichier_chemin = Environment.GetCommandLineArgs(0)
        exedir = Good_DIR(IO.Path.GetDirectoryName(fichier_chemin)) 'repertoire de l'executable 

        Dir_Appl = Good_DIR(exedir + "App")

        With My.Settings


            'répertoire des images de sortie
            If .OutputDir = "" Then
                ' On the first run the output folder defaults to an ImagesMixer folder inside the
                ' user's Pictures folder, and Old_OutputDir starts with the same value.
                .OutputDir = Good_DIR(My.Computer.FileSystem.SpecialDirectories.MyPictures + IO.Path.DirectorySeparatorChar + "ImagesMixer")
                .Old_OutputDir = My.Settings.OutputDir
                .Save()
            End If

            Repertoire_des = Good_DIR(.OutputDir)

            ' Every working subfolder (Filters, Logo, out, gif, tmp) sits under OutputDir, so
            ' changing that one setting moves all of them.
            Repertoire_filters = Good_DIR(Good_DIR(.OutputDir) + "Filters")
            Repertoire_logo = Good_DIR(Good_DIR(.OutputDir) + "Logo")

            Repertoire_out = Good_DIR(Good_DIR(.OutputDir) + "out")
            Repertoire_gif = Good_DIR(Good_DIR(.OutputDir) + "gif")
            Repertoire_tmp = Good_DIR(Good_DIR(.OutputDir) + "tmp")

            ' The parent folder is created before its subfolders.
            Creation_repertoire(Repertoire_des)

            Creation_repertoire(Repertoire_filters)
            ' Each bundled folder is copied only after its target folder has been created.
            Copie_fichiers(Good_DIR(exedir + "filters"), Repertoire_filters)

            Creation_repertoire(Repertoire_logo)
            Copie_fichiers(Good_DIR(exedir + "Logo"), Repertoire_logo)

            Creation_repertoire(Repertoire_out)
            Creation_repertoire(Repertoire_gif)
            Creation_repertoire(Repertoire_tmp)

            ' Nb_Don goes up by one at every close, so once it reaches 30 (after the 30th close)
            ' the next launch opens the help page and sets the counter back to zero.
            If .Nb_Don >= 30 Then
                Acces_WEB("https://www.maker.example/accueil/imagesmixer/")
                .Nb_Don = 0
                .Save()
            End If

        End With

    End Sub

    Private Sub FormPrincipal_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
    End Sub

    Private Sub FormPrincipal_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The counter is saved before the list is cleared and Quitter stores the control values.
        My.Settings.Nb_Don += 1
        My.Settings.Save()

        Clear_Lv_Afficher(ListView_Traitement)

        Quitter()

    End Sub

    ''' <summary>
    ''' Copies the current state of every control into the settings, so the Select_Profil call in
    ''' the next Load restores the same values.
    ''' </summary>
    Private Sub Quitter()

        'Memorise les valeurs avant de se quitter
        Me.Hide()

        With My.Settings

            .b_convertir = CheckBox_Convert.Checked
            .b_redimentionner = CheckBox_Redim.Checked
            .b_renommer = CheckBox_Renommer.Checked
            .b_effect = CheckBox_Effect.Checked
            .b_animGIF = CheckBox_AnimGIF.Checked
            .b_filigrane = CheckBox_Filigrane.Checked

            ' SelectedIndex is -1 when no item is chosen; that value is stored as is and assigned
            ' back as "no selection" at the next launch.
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

            .Save() 'Sauvegarde de la config dans un fichier

        End With

    End Sub

    ''' <summary>
    ''' Fills every control's text from the lang, Lang_Gravity and Lang_Effect arrays; it is called
    ''' after Language_fr or Language_En, both at Load and from the language menus.
    ''' </summary>
    Private Sub Changer_lang()

        ' Any exception, such as an index outside lang or a stored combo index beyond the item
        ' count, shows its message and skips the assignments that remain.
        Try

            Button_Select.Text = lang(10)

            CheckBox_Convert.Text = lang(0)
            CheckBox_Redim.Text = lang(1)
            CheckBox_Renommer.Text = lang(2)
            CheckBox_AnimGIF.Text = lang(3)
            Label_Nb_Fich.Text = lang(40) + "0"

            ' This replaces the rename box with the translated default text; at Load,
            ' Select_Profil then restores Img_Name, but after a language menu click the default
            ' text stays.
            TextBox_Renommer.Text = lang(18)

            Label_Renommer_Start.Text = lang(4)

            Label_Renommer_NB_digit.Text = lang(5)
            CheckBox_Filigrane.Text = lang(6)
            Label_Filigrane_Size.Text = lang(7)
            Label_Filigrane_Emplacement.Text = lang(8)
            Label_image_traitement.Text = lang(9)
            ToolStripStatusLabel_nb.Text = lang(20)

            'Menu
            FichierToolStripMenuItem.Text = lang(12)

            Menu_Fichier_Images.Text = lang(26)
            ' The same lang(6) text is used for the watermark checkbox, the File menu item and the
            ' profile menu item; lang(36) is shared the same way for the filter.
            Menu_Fichier_Filigrane.Text = lang(6)
            Menu_Fichier_Filtre.Text = lang(36)

            Menu_Fichier_Quitter.Text = lang(13)
            Menu_Aide_Aide.Text = lang(42)
            Menu_Aide_Apropos.Text = lang(14)

            Menu_profils.Text = lang(38)
            Menu_Profils_Filigrane.Text = lang(6)
            Menu_Profils_Filtre.Text = lang(36)

            Menu_Profils_Personnalise.Text = lang(32)
            Menu_options_langues.Text = lang(15)
            Menu_Options_Langues_Francais.Text = lang(16)
            Menu_Options_Langues_Anglais.Text = lang(17)
            Menu_options_affichage.Text = lang(51)
            Menu_options_minimum.Text = lang(52)
            Menu_options_normal.Text = lang(53)
            Menu_options_maximum.Text = lang(54)

            'Clear Ckheck
            Menu_Options_Langues_Francais.Checked = False
            ' Both language items are cleared first, so exactly one of them ends up ticked.
            Menu_Options_Langues_Anglais.Checked = False

            With My.Settings

                Select Case .Choix_lang
                    Case "fr"
                        Menu_Options_Langues_Francais.Checked = True
                    Case Else
                        Menu_Options_Langues_Anglais.Checked = True
                End Select

                'ComboBox filigrane
                ComboBox_Filigrane.Items.Clear()
                ' The position combo is rebuilt from Lang_Gravity and its selection is restored
                ' from cmb_filigrane, which must be lower than the number of entries.
                For i As Integer = 0 To Lang_Gravity.Length - 1
                    ComboBox_Filigrane.Items.Add(Lang_Gravity(i))
                Next

                ComboBox_Filigrane.SelectedIndex = .cmb_filigrane

                Label_Opacity.Text = lang(29)

                CheckBox_Filtre.Text = lang(36)
                Label_Filtre.Text = lang(29)

                CheckBox_Effect.Text = lang(41)
                Dim j As Integer

                ' Setting SelectedIndex on the rebuilt effect combo raises its
                ' SelectedIndexChanged handler, which saves the same cmb_effect again.
                ComboBox_Effect.Items.Clear()
                For j = 0 To Lang_Effect.Length - 1

                    ComboBox_Effect.Items.Add(Lang_Effect(j))
                Next
                ComboBox_Effect.SelectedIndex = .cmb_effect

            End With

            Button_Out.Text = lang(11)

            Fin_Traitement()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Once images are chosen, the preview is refreshed so the first image and the current filter
    ''' are shown.
    ''' </summary>
    Private Sub Menu_Fichier_Images_Click(sender As Object, e As EventArgs) Handles Menu_Fichier_Images.Click

        Ouvrir_Images()
        Afficher_Premiere_Image_et_Filtre()

    End Sub

    Private Sub Menu_Fichier_Filigrane_Click(sender As Object, e As EventArgs) Handles Menu_Fichier_Filigrane.Click

        Choisir_filigrane()


    End Sub

    Private Sub Menu_Fichier_Filtre_Click(sender As Object, e As EventArgs) Handles Menu_Fichier_Filtre.Click

        Choisir_filtre()
        Afficher_Premiere_Image_et_Filtre()

    End Sub

    Private Sub Menu_Fichier_Quitter_Click(sender As Object, e As EventArgs) Handles Menu_Fichier_Quitter.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Watermark preset: conversion index 3, resize to 800, watermark at position index 7 with
    ''' opacity 5 and size 2, and filter off; Select_Profil(2) then pushes these values into the
    ''' controls.
    ''' </summary>
    Private Sub Menu_Profils_Filigrane_Click(sender As Object, e As EventArgs) Handles Menu_Profils_Filigrane.Click
        Dim repertoire As String
        Dim fichier As String


        With My.Settings

            .b_convertir = True
            .cmb_convertir = 3

            .b_redimentionner = True
            .val_redimentionner = 800

            .b_renommer = False
            .b_effect = False
            .b_animGIF = False

            .b_filigrane = True
            .b_filigrane45 = False

            .Transparence_filigrane = 5

            .Filigrane_Size = 2
            .cmb_filigrane = 7
            .b_proportions = True

            .b_preview = True

            .b_filtre = False

            ' The current logo is kept if its file still exists; otherwise the first .png in the
            ' Logo folder under the output folder is used, which depends on Repertoire_des having
            ' been set in Shown.
            If IO.File.Exists(.img_Logo) Then
                fichier = .img_Logo
            Else
                repertoire = Good_DIR(Repertoire_des + "Logo")
                fichier = Premier_fichier_repertoire(repertoire, "*.png")
            End If

            .img_Logo = fichier
            .Save()

        End With

        Select_Profil(2)

    End Sub

    ''' <summary>
    ''' Filter preset: conversion index 3, resize to 800, watermark off, filter on with opacity 4;
    ''' the filter image is kept if it exists, otherwise the first .png in the Filters folder is
    ''' used.
    ''' </summary>
    Private Sub Menu_Profils_Filtre_Click(sender As Object, e As EventArgs) Handles Menu_Profils_Filtre.Click
        Dim repertoire As String
        Dim fichier As String

        With My.Settings

            .b_convertir = True
            .cmb_convertir = 3

            .b_redimentionner = True
            .val_redimentionner = 800

            .b_renommer = False
            .b_effect = False
            .b_animGIF = False
            .b_filigrane = False
            .b_filigrane45 = False

            .b_proportions = True
            .b_preview = True

            .b_filtre = True
            .Transparence_filtre = 4

            If IO.File.Exists(.img_Filtre) Then
                fichier = .img_Filtre

            Else
                repertoire = Good_DIR(Repertoire_des + "Filters")
                fichier = Premier_fichier_repertoire(repertoire, "*.png")
            End If

            .img_Filtre = fichier
            .Save()

        End With

        Select_Profil(3)


    End Sub

    ''' <summary>
    ''' Cartoon preset: effect index 6, with watermark and filter off; the logo box shows the
    ''' built-in photo resource and both watermark sliders are disabled.
    ''' </summary>
    Private Sub Menu_Profils_Cartoon_Click(sender As Object, e As EventArgs) Handles Menu_Profils_Cartoon.Click

        With My.Settings

            .b_convertir = True
            .cmb_convertir = 3

            .b_redimentionner = True
            .val_redimentionner = 800
            .b_renommer = False

            .b_effect = True
            .b_animGIF = False

            .b_filigrane = False
            .b_filigrane45 = False

            .b_proportions = True
            .b_preview = True

            .cmb_effect = 6

            .b_filtre = False


            .Save()

        End With

        PictureBox_Logo.Image = My.Resources.photo

        TB_Opacity.Enabled = False
        TB_Taille.Enabled = False

        Select_Profil(4)

    End Sub

    ''' <summary>
    ''' Custom preset: resize to 560, effect index 5, watermark at position 7 with opacity 4 and
    ''' size 4. The logo is always set to the first .png in the Logo folder, even if a logo already
    ''' exists. b_filtre is not changed, so the filter keeps its previous state.
    ''' </summary>
    Private Sub Menu_Profils_Personnalise_Click(sender As Object, e As EventArgs) Handles Menu_Profils_Personnalise.Click
        Dim repertoire As String
        Dim fichier As String


        With My.Settings

            .b_convertir = True
            .b_redimentionner = True
            .b_renommer = False
            .b_effect = True
            .b_animGIF = False

            .b_filigrane = True
            .b_filigrane45 = False
            .b_proportions = True

            .b_preview = True

            .cmb_convertir = 3
            .val_redimentionner = 560

            .cmb_effect = 5

            .cmb_filigrane = 7
            .Transparence_filigrane = 4
            .Filigrane_Size = 4

            repertoire = Good_DIR(Repertoire_des + "Logo")

            fichier = Premier_fichier_repertoire(repertoire, "*.png")

            .img_Logo = fichier

            .Save()

        End With

        Select_Profil(5)


    End Sub

    ''' <summary>
    ''' The choice is saved first, then the strings are reloaded and applied to every control.
    ''' </summary>
    Private Sub Menu_Options_Langues_Francais_Click(sender As Object, e As EventArgs) Handles Menu_Options_Langues_Francais.Click

        With My.Settings
            .Choix_lang = "fr"
            .Save()
        End With

        Language_fr()
        Changer_lang()


    End Sub

    Private Sub Menu_Options_Langues_Anglais_Click(sender As Object, e As EventArgs) Handles Menu_Options_Langues_Anglais.Click

        With My.Settings
            .Choix_lang = "en"
            .Save()
        End With

        Language_En()
        Changer_lang()

    End Sub

    ''' <summary>
    ''' Mode 0 (Minimum menu) is 490 wide and mode 1 (Normal menu) is 983 wide, both 597 high and
    ''' anchored bottom-right; mode 2 maximizes the window, and any other value leaves it as it is.
    ''' </summary>
    Private Sub MAJ_Affichage(Affichage As Integer)

        Select Case Affichage

            Case 0 'normal

                ' The window is returned to the Normal state first, because a maximized window
                ' would not take the new size and position.
                Me.WindowState = FormWindowState.Normal
                Me.Size = New System.Drawing.Size(490, 597)
                Me.Top = Screen.PrimaryScreen.WorkingArea.Height - Me.Height
                Me.Left = Screen.PrimaryScreen.Bounds.Width - Me.Width

            Case 1 'moyen

                Me.WindowState = FormWindowState.Normal
                Me.Size = New System.Drawing.Size(983, 597)
                Me.Top = Screen.PrimaryScreen.WorkingArea.Height - Me.Height
                Me.Left = Screen.PrimaryScreen.Bounds.Width - Me.Width

            Case 2 'maximum

                Me.WindowState = FormWindowState.Maximized

        End Select

    End Sub

    Private Sub Menu_options_minimum_Click(sender As Object, e As EventArgs) Handles Menu_options_minimum.Click

        With My.Settings
            .Affichage = 0

            ' The mode is saved before it is applied, and the same pattern is used for the other
            ' two display modes.
            .Save()
            MAJ_Affichage(.Affichage)
        End With

    End Sub

    Private Sub Menu_options_normal_Click(sender As Object, e As EventArgs) Handles Menu_options_normal.Click

        With My.Settings
            .Affichage = 1

            .Save()
            MAJ_Affichage(.Affichage)
        End With

    End Sub

    Private Sub Menu_options_maximum_Click(sender As Object, e As EventArgs) Handles Menu_options_maximum.Click

        With My.Settings
            .Affichage = 2
            .Save()
            MAJ_Affichage(.Affichage)
        End With

    End Sub

    ''' <summary>
    ''' Opens the text-watermark form without blocking, so the main window stays usable.
    ''' </summary>
    Private Sub Menu_options_filigrane_texte_Click(sender As Object, e As EventArgs) Handles Menu_options_filigrane_texte.Click
        FormWatermarkTexte.Show()
    End Sub

    Private Sub Menu_don_Click(sender As Object, e As EventArgs) Handles Menu_don.Click

        ' Opens the donation page in the browser.
        Acces_WEB("https://paypal.me/pools/c/DONATION_POOL_ID")

    End Sub

    Private Sub Menu_Aide_Aide_Click(sender As Object, e As EventArgs) Handles Menu_Aide_Aide.Click

        Acces_WEB("https://www.maker.example/accueil/imagesmixer/")

    End Sub

    Private Sub Menu_Aide_Apropos_Click(sender As Object, e As EventArgs) Handles Menu_Aide_Apropos.Click

        AboutBox.Show()

    End Sub


    ''' <summary>
    ''' Saves the profile number and ticks its menu item, where any value other than 2, 3 or 4 ticks
    ''' Personnalisé. It then copies every stored option into its control and refreshes the
    ''' watermark thumbnail and the preview.
    ''' </summary>
    Private Sub Select_Profil(New_Profil As Integer)

        Cursor = Cursors.WaitCursor

        Menu_Profils_Filigrane.Checked = False
        Menu_Profils_Filtre.Checked = False
        Menu_Profils_Cartoon.Checked = False
        Menu_Profils_Personnalise.Checked = False

        With My.Settings

            ' The profile number is saved before the controls are updated, so it is stored even if
            ' a later assignment throws.
            .Profil = New_Profil
            .Save()

            Select Case .Profil

                Case 2 'Filigrane
                    Menu_Profils_Filigrane.Checked = True
                Case 3 'Filtre
                    Menu_Profils_Filtre.Checked = True
                Case 4
                    Menu_Profils_Cartoon.Checked = True

                Case Else

                    Menu_Profils_Personnalise.Checked = True

            End Select

            CheckBox_Convert.Checked = .b_convertir
            ComboBox_Convertir.SelectedIndex = .cmb_convertir

            CheckBox_Redim.Checked = .b_redimentionner
            ' The stored resize value is raised to at least 100 (for example, 50 becomes 100)
            ' before it is given to the NumericUpDown; that control rejects any value outside its
            ' Minimum and Maximum.
            If .val_redimentionner < 100 Then .val_redimentionner = 100
            NumericUpDown_Redim.Value = .val_redimentionner

            CheckBox_Renommer.Checked = .b_renommer

            CheckBox_Effect.Checked = .b_effect
            ' Setting SelectedIndex from code raises SelectedIndexChanged but not
            ' SelectionChangeCommitted, so loading a profile does not switch it to custom.
            ComboBox_Effect.SelectedIndex = .cmb_effect

            CheckBox_AnimGIF.Checked = .b_animGIF
            TextBox_Renommer.Text = .Img_Name
            NumericUpDown_NB_digit.Value = .Img_digit_NB
            NumericUpDown_Start_Digit.Value = .Img_digit_start
            Delay_AnimGIF.Value = .Temps_AnimGIF

            CheckBox_Filigrane.Checked = .b_filigrane
            CheckBox_45.Checked = .b_filigrane45
            ComboBox_Filigrane.SelectedIndex = .cmb_filigrane
            ' TrackBar values must lie within each bar's Minimum and Maximum, or the assignment
            ' throws.
            TB_Opacity.Value = .Transparence_filigrane

            TB_Taille.Value = .Filigrane_Size

            ' The watermark thumbnail shows the logo only when the watermark is enabled; otherwise
            ' it gets an empty path.
            If .b_filigrane Then
                Afficher_Miniature_filigrane(.img_Logo)
            Else
                Afficher_Miniature_filigrane("")
            End If

            CheckBox_Filtre.Checked = .b_filtre
            TB_Filtre.Value = .Transparence_filtre

            Afficher_Premiere_Image_et_Filtre()

        End With

        Cursor = Cursors.Default

        Fin_Traitement()

    End Sub

    ''' <summary>
    ''' Marks custom profile 5 and ticks only its menu item, without touching the other settings or
    ''' the controls, unlike Select_Profil.
    ''' </summary>
    Private Sub Profil_Perso()

        With My.Settings
            .Profil = 5
            .Save()
        End With

        Menu_Profils_Filigrane.Checked = False
        Menu_Profils_Filtre.Checked = False
        Menu_Profils_Cartoon.Checked = False
        Menu_Profils_Personnalise.Checked = True

        Fin_Traitement()

    End Sub

    ''' <summary>
    ''' The handler uses Click rather than CheckedChanged because Click comes from the user, so the
    ''' Checked assignments made in Select_Profil do not switch the profile to custom.
    ''' </summary>
    Private Sub CheckBox_Convert_Click(sender As Object, e As EventArgs) Handles CheckBox_Convert.Click

        With My.Settings
            .b_convertir = CheckBox_Convert.Checked
            .Save()
        End With


        Profil_Perso()

    End Sub

    Private Sub ComboBox_Convertir_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Convertir.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted is raised only when the user picks an item, never when
    ''' SelectedIndex is set in Select_Profil or Quitter.
    ''' </summary>
    Private Sub ComboBox_Convertir_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox_Convertir.SelectionChangeCommitted

        With My.Settings
            .cmb_convertir = ComboBox_Convertir.SelectedIndex
            .Save()
        End With

        Profil_Perso()

    End Sub

    Private Sub CheckBox_Effect_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Effect.CheckedChanged
    End Sub

    Private Sub CheckBox_Effect_Click(sender As Object, e As EventArgs) Handles CheckBox_Effect.Click

        With My.Settings
            .b_effect = CheckBox_Effect.Checked
            .Save()
        End With


        Profil_Perso()
    End Sub

    ''' <summary>
    ''' Unlike the other options, the saving uses SelectedIndexChanged, which also fires when the
    ''' index is set from code; the switch to the custom profile is on SelectionChangeCommitted,
    ''' raised by a user's pick only, so loading a profile keeps its menu ticked.
    ''' </summary>
    Private Sub ComboBox_Effect_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Effect.SelectedIndexChanged

        With My.Settings
            .cmb_effect = ComboBox_Effect.SelectedIndex
            .Save()
        End With

    End Sub

    Private Sub ComboBox_Effect_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox_Effect.SelectionChangeCommitted

        Profil_Perso()

    End Sub

    Private Sub CheckBox_Redim_Click(sender As Object, e As EventArgs) Handles CheckBox_Redim.Click

        With My.Settings
            .b_redimentionner = CheckBox_Redim.Checked
            .Save()
        End With


        Profil_Perso()

    End Sub

    Private Sub CheckBox_Renommer_Click(sender As Object, e As EventArgs) Handles CheckBox_Renommer.Click

        With My.Settings
            .b_renommer = CheckBox_Renommer.Checked
            .Save()
        End With


        Profil_Perso()
    End Sub

    Private Sub CheckBox_AnimGIF_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_AnimGIF.CheckedChanged
    End Sub

    Private Sub CheckBox_AnimGIF_Click(sender As Object, e As EventArgs) Handles CheckBox_AnimGIF.Click

        With My.Settings
            ' Clicking this box also saves the current state of the resize checkbox.
            .b_redimentionner = CheckBox_Redim.Checked
            .b_animGIF = CheckBox_AnimGIF.Checked
            .Save()
        End With

        Profil_Perso()

    End Sub


    Private Sub Btn_filigrane_Click(sender As Object, e As EventArgs) Handles Btn_filigrane.Click

        Choisir_filigrane()

    End Sub


    ''' <summary>
    ''' With On Error Resume Next, any statement that fails is skipped and the dialog steps carry
    ''' on.
    ''' </summary>
    Private Sub Ouvrir_Images()

        On Error Resume Next

        With OFD

            .Title = "ImagesMixer"

            .FileName = ""
            .Multiselect = True

            ' The starting folder is chosen in this order: the folder of the first loaded image,
            ' then the last folder used, then the user's Pictures folder.
            If IO.File.Exists(Ipath(0)) Then

                .InitialDirectory = IO.Path.GetDirectoryName(Ipath(0))
            Else
                If IO.Directory.Exists(My.Settings.IMG_folder) Then
                    .InitialDirectory = My.Settings.IMG_folder
                Else
                    .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures
                End If

            End If

            .Filter = "Images|*.bmp;*.jpeg;*.jpg;*.png;*.gif"
        End With

        If OFD.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' All selected files are passed on, and the folder remembered for next time is the one
            ' holding OFD.FileName, the first selected file.
            Lecture_images_seulement(OFD.FileNames)

            My.Settings.IMG_folder = IO.Path.GetDirectoryName(OFD.FileName)
            My.Settings.Save()


            ' The progress bar is reset to an empty 0–100 range for the next batch.
            ToolStripProgressBar_ImageMixer.Maximum = 100
            ToolStripProgressBar_ImageMixer.Value = 0

        End If

    End Sub


    ''' <summary>
    ''' Stretches an image to a "WxH" size string without keeping its proportions; for example,
    ''' "800x600" gives an 800 by 600 bitmap, saved as PNG whatever the destination extension is. It
    ''' uses FormImage's hidden picture boxes as its workspace.
    ''' </summary>
    Private Sub Deformer_Image(FichierSource As String, Size As String, FichierDestination As String)

        '** Ouvrir et deformer une image aux dimensions souhaitees
        Dim Nlargeur, Nhauteur As Integer
        Dim bmp1 As Bitmap
        Dim bmp2 As Bitmap
        Dim graph1 As Graphics
        Dim Dimension() As String 'dimensions de l'image


        Try

            FormImage.PictureBox1.Visible = False
            FormImage.PictureBox1.SizeMode = PictureBoxSizeMode.AutoSize
            FormImage.PictureBox1.Image = Image.FromFile(FichierSource)

            ' If the string has no "x", Dimension(1) does not exist, and if a part is not numeric
            ' the Integer conversion fails; both errors reach the Catch below.
            Dimension = Split(Size, "x")
            Nlargeur = Dimension(0)
            Nhauteur = Dimension(1)

            ' The source is copied into its own bitmap, which is drawn scaled onto a blank target
            ' of the requested size.
            bmp1 = New Bitmap(FormImage.PictureBox1.Image)
            bmp2 = New Bitmap(Nlargeur, Nhauteur)
            graph1 = Graphics.FromImage(bmp2)
            graph1.DrawImage(bmp1, 0, 0, Nlargeur, Nhauteur)
            graph1.Dispose()

            FormImage.PictureBox2.Left = 5
            FormImage.PictureBox2.Top = 5
            FormImage.PictureBox2.SizeMode = PictureBoxSizeMode.StretchImage
            FormImage.PictureBox2.Width = Nlargeur
            FormImage.PictureBox2.Height = Nhauteur
            FormImage.PictureBox2.Image = bmp2
            ' The encoder is always PNG, whatever extension FichierDestination has.
            FormImage.PictureBox2.Image.Save(FichierDestination, System.Drawing.Imaging.ImageFormat.Png)

            bmp1.Dispose()
            bmp2 = Nothing


            ' Disposing the image loaded with Image.FromFile releases the lock on the source file.
            FormImage.PictureBox1.Image.Dispose()
            FormImage.PictureBox2.Image.Dispose()

        Catch ex As Exception
            ' Libère aussi l'image source, qui verrouillerait son fichier
            If FormImage.PictureBox1.Image IsNot Nothing Then FormImage.PictureBox1.Image.Dispose()
            MsgBox(ex.Message)
        End Try


    End Sub


    ''' <summary>
    ''' Loads the filter image into the preview box, stretches it to the "WxH" size and shows the
    ''' stretched copy; nothing happens if the file does not exist.
    ''' </summary>
    Private Sub Deformer_Image_Filtre(Filtre As String, Size As String)

        '** Ouvrir et deformer une image aux dimensions souhaitees
        Dim Nlargeur, Nhauteur As Integer
        Dim bmp1 As Bitmap
        Dim bmp2 As Bitmap
        Dim graph1 As Graphics
        Dim Dimension() As String

        Try

            If IO.File.Exists(Filtre) Then

                PictureBox_image_traitement.SizeMode = PictureBoxSizeMode.AutoSize
                ' L'aperçu précédent est libéré une fois remplacé
                Dim ancienne As Image = PictureBox_image_traitement.Image
                PictureBox_image_traitement.Image = Image.FromFile(Filtre)
                If ancienne IsNot Nothing Then ancienne.Dispose()

                Dimension = Split(Size, "x")
                Nlargeur = Dimension(0)
                Nhauteur = Dimension(1)

                ' A copy is taken from the image just loaded from the file, so that file image can
                ' be disposed once the copy is drawn.
                bmp1 = New Bitmap(PictureBox_image_traitement.Image)
                bmp2 = New Bitmap(Nlargeur, Nhauteur)
                graph1 = Graphics.FromImage(bmp2)
                graph1.DrawImage(bmp1, 0, 0, Nlargeur, Nhauteur)
                graph1.Dispose()

                ' The box is sized to exactly Nlargeur by Nhauteur, the same size as the bitmap,
                ' so Zoom shows it at full size.
                PictureBox_image_traitement.SizeMode = PictureBoxSizeMode.Zoom
                PictureBox_image_traitement.Width = Nlargeur
                PictureBox_image_traitement.Height = Nhauteur
                ' ancienne now points to the image read from the filter file; it is disposed only
                ' after bmp2 has replaced it, so the box never shows a disposed image.
                ancienne = PictureBox_image_traitement.Image
                PictureBox_image_traitement.Image = bmp2

                ' L'image lue dans le fichier du filtre et sa copie sont libérées
                ancienne.Dispose()
                bmp1.Dispose()
                bmp2 = Nothing

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

End Class
