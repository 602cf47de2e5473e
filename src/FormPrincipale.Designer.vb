Partial Class FormPrincipal
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPrincipal))
        Me.OFD = New System.Windows.Forms.OpenFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProgressBar_ImageMixer = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel_nb = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ColorDialog = New System.Windows.Forms.ColorDialog()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FichierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Fichier_Images = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Fichier_Filigrane = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Fichier_Filtre = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Fichier_Quitter = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_profils = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Profils_Filigrane = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Profils_Filtre = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Profils_Cartoon = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Profils_Personnalise = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_options = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_options_langues = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Options_Langues_Francais = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Options_Langues_Anglais = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_options_affichage = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_options_minimum = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_options_normal = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_options_maximum = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_options_filigrane_texte = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_don = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Aide_Aide = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Aide_Apropos = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel_Form = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel_Principal = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel_filtre_dossier = New System.Windows.Forms.TableLayoutPanel()
        Me.Btn_filtre = New System.Windows.Forms.Button()
        Me.CheckBox_Filtre = New System.Windows.Forms.CheckBox()
        Me.Label_Filtre = New System.Windows.Forms.Label()
        Me.TB_Filtre = New System.Windows.Forms.TrackBar()
        Me.TableLayoutPanel_Mixer = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel_GIF = New System.Windows.Forms.TableLayoutPanel()
        Me.Delay_AnimGIF = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_AnimGIF = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel_Convertir = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBox_Convertir = New System.Windows.Forms.ComboBox()
        Me.CheckBox_Convert = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel_Redimentionner = New System.Windows.Forms.TableLayoutPanel()
        Me.CheckBox_Redim = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown_Redim = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel_Filigrane = New System.Windows.Forms.TableLayoutPanel()
        Me.Label_Opacity = New System.Windows.Forms.Label()
        Me.TableLayoutPanel_Filigrane45 = New System.Windows.Forms.TableLayoutPanel()
        Me.CheckBox_Filigrane = New System.Windows.Forms.CheckBox()
        Me.Btn_filigrane = New System.Windows.Forms.Button()
        Me.CheckBox_45 = New System.Windows.Forms.CheckBox()
        Me.TB_Taille = New System.Windows.Forms.TrackBar()
        Me.Label_Filigrane_Size = New System.Windows.Forms.Label()
        Me.TB_Opacity = New System.Windows.Forms.TrackBar()
        Me.TableLayoutPanel_Filigrane_emplacement = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBox_Filigrane = New System.Windows.Forms.ComboBox()
        Me.Label_Filigrane_Emplacement = New System.Windows.Forms.Label()
        Me.TableLayoutPanel_Renommer = New System.Windows.Forms.TableLayoutPanel()
        Me.NumericUpDown_NB_digit = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_Start_Digit = New System.Windows.Forms.NumericUpDown()
        Me.Label_Renommer_NB_digit = New System.Windows.Forms.Label()
        Me.Label_Renommer_Start = New System.Windows.Forms.Label()
        Me.CheckBox_Renommer = New System.Windows.Forms.CheckBox()
        Me.TextBox_Renommer = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel_Effet = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBox_Effect = New System.Windows.Forms.ComboBox()
        Me.CheckBox_Effect = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel_Filtre = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel_Affichage_traitement = New System.Windows.Forms.TableLayoutPanel()
        Me.Label_image_traitement = New System.Windows.Forms.Label()
        Me.PictureBox_image_traitement = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel_Selectionner_Images = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_Select = New System.Windows.Forms.Button()
        Me.Label_Nb_Fich = New System.Windows.Forms.Label()
        Me.TableLayoutPanel_Filigrane_image = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox_Logo = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel_lancer_traitement = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_Mixer = New System.Windows.Forms.Button()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox_Filtre = New System.Windows.Forms.PictureBox()
        Me.Button_Out = New System.Windows.Forms.Button()
        Me.ListView_Traitement = New System.Windows.Forms.ListView()
        Me.FBD = New System.Windows.Forms.FolderBrowserDialog()
        Me.ImageList_traitement = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.TableLayoutPanel_Form.SuspendLayout()
        Me.TableLayoutPanel_Principal.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel_filtre_dossier.SuspendLayout()
        CType(Me.TB_Filtre, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel_Mixer.SuspendLayout()
        Me.TableLayoutPanel_GIF.SuspendLayout()
        CType(Me.Delay_AnimGIF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel_Convertir.SuspendLayout()
        Me.TableLayoutPanel_Redimentionner.SuspendLayout()
        CType(Me.NumericUpDown_Redim, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel_Filigrane.SuspendLayout()
        Me.TableLayoutPanel_Filigrane45.SuspendLayout()
        CType(Me.TB_Taille, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_Opacity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel_Filigrane_emplacement.SuspendLayout()
        Me.TableLayoutPanel_Renommer.SuspendLayout()
        CType(Me.NumericUpDown_NB_digit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Start_Digit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel_Effet.SuspendLayout()
        Me.TableLayoutPanel_Filtre.SuspendLayout()
        Me.TableLayoutPanel_Affichage_traitement.SuspendLayout()
        CType(Me.PictureBox_image_traitement, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel_Selectionner_Images.SuspendLayout()
        Me.TableLayoutPanel_Filigrane_image.SuspendLayout()
        CType(Me.PictureBox_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel_lancer_traitement.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.PictureBox_Filtre, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OFD
        '
        Me.OFD.FileName = "OpenFileDialog"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar_ImageMixer, Me.ToolStripStatusLabel_nb})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 637)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(957, 22)
        Me.StatusStrip1.TabIndex = 28
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripProgressBar_ImageMixer
        '
        Me.ToolStripProgressBar_ImageMixer.Name = "ToolStripProgressBar_ImageMixer"
        Me.ToolStripProgressBar_ImageMixer.Size = New System.Drawing.Size(200, 16)
        '
        'ToolStripStatusLabel_nb
        '
        Me.ToolStripStatusLabel_nb.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel_nb.Name = "ToolStripStatusLabel_nb"
        Me.ToolStripStatusLabel_nb.Size = New System.Drawing.Size(28, 17)
        Me.ToolStripStatusLabel_nb.Text = "Prêt"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'ColorDialog
        '
        Me.ColorDialog.Color = System.Drawing.Color.White
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FichierToolStripMenuItem, Me.Menu_profils, Me.Menu_options, Me.Menu_don, Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(957, 24)
        Me.MenuStrip1.TabIndex = 29
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FichierToolStripMenuItem
        '
        Me.FichierToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Fichier_Images, Me.Menu_Fichier_Filigrane, Me.Menu_Fichier_Filtre, Me.ToolStripMenuItem2, Me.Menu_Fichier_Quitter})
        Me.FichierToolStripMenuItem.Name = "FichierToolStripMenuItem"
        Me.FichierToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.FichierToolStripMenuItem.Text = "Fichier"
        '
        'Menu_Fichier_Images
        '
        Me.Menu_Fichier_Images.Image = CType(resources.GetObject("Menu_Fichier_Images.Image"), System.Drawing.Image)
        Me.Menu_Fichier_Images.Name = "Menu_Fichier_Images"
        Me.Menu_Fichier_Images.Size = New System.Drawing.Size(128, 22)
        Me.Menu_Fichier_Images.Text = "Images..."
        '
        'Menu_Fichier_Filigrane
        '
        Me.Menu_Fichier_Filigrane.Image = CType(resources.GetObject("Menu_Fichier_Filigrane.Image"), System.Drawing.Image)
        Me.Menu_Fichier_Filigrane.Name = "Menu_Fichier_Filigrane"
        Me.Menu_Fichier_Filigrane.Size = New System.Drawing.Size(128, 22)
        Me.Menu_Fichier_Filigrane.Text = "Filigrane..."
        '
        'Menu_Fichier_Filtre
        '
        Me.Menu_Fichier_Filtre.Image = CType(resources.GetObject("Menu_Fichier_Filtre.Image"), System.Drawing.Image)
        Me.Menu_Fichier_Filtre.Name = "Menu_Fichier_Filtre"
        Me.Menu_Fichier_Filtre.Size = New System.Drawing.Size(128, 22)
        Me.Menu_Fichier_Filtre.Text = "Filtre..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(125, 6)
        '
        'Menu_Fichier_Quitter
        '
        Me.Menu_Fichier_Quitter.Image = CType(resources.GetObject("Menu_Fichier_Quitter.Image"), System.Drawing.Image)
        Me.Menu_Fichier_Quitter.Name = "Menu_Fichier_Quitter"
        Me.Menu_Fichier_Quitter.Size = New System.Drawing.Size(128, 22)
        Me.Menu_Fichier_Quitter.Text = "Quitter"
        '
        'Menu_profils
        '
        Me.Menu_profils.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Profils_Filigrane, Me.Menu_Profils_Filtre, Me.Menu_Profils_Cartoon, Me.ToolStripMenuItem4, Me.Menu_Profils_Personnalise})
        Me.Menu_profils.Name = "Menu_profils"
        Me.Menu_profils.Size = New System.Drawing.Size(52, 20)
        Me.Menu_profils.Text = "Profils"
        '
        'Menu_Profils_Filigrane
        '
        Me.Menu_Profils_Filigrane.Image = CType(resources.GetObject("Menu_Profils_Filigrane.Image"), System.Drawing.Image)
        Me.Menu_Profils_Filigrane.Name = "Menu_Profils_Filigrane"
        Me.Menu_Profils_Filigrane.Size = New System.Drawing.Size(180, 22)
        Me.Menu_Profils_Filigrane.Text = "Filigrane"
        '
        'Menu_Profils_Filtre
        '
        Me.Menu_Profils_Filtre.Image = CType(resources.GetObject("Menu_Profils_Filtre.Image"), System.Drawing.Image)
        Me.Menu_Profils_Filtre.Name = "Menu_Profils_Filtre"
        Me.Menu_Profils_Filtre.Size = New System.Drawing.Size(180, 22)
        Me.Menu_Profils_Filtre.Text = "Filtre"
        '
        'Menu_Profils_Cartoon
        '
        Me.Menu_Profils_Cartoon.Image = CType(resources.GetObject("Menu_Profils_Cartoon.Image"), System.Drawing.Image)
        Me.Menu_Profils_Cartoon.Name = "Menu_Profils_Cartoon"
        Me.Menu_Profils_Cartoon.Size = New System.Drawing.Size(180, 22)
        Me.Menu_Profils_Cartoon.Text = "Cartoon"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(177, 6)
        '
        'Menu_Profils_Personnalise
        '
        Me.Menu_Profils_Personnalise.Image = CType(resources.GetObject("Menu_Profils_Personnalise.Image"), System.Drawing.Image)
        Me.Menu_Profils_Personnalise.Name = "Menu_Profils_Personnalise"
        Me.Menu_Profils_Personnalise.Size = New System.Drawing.Size(180, 22)
        Me.Menu_Profils_Personnalise.Text = "Personnalisé"
        '
        'Menu_options
        '
        Me.Menu_options.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_options_langues, Me.Menu_options_affichage, Me.Menu_options_filigrane_texte})
        Me.Menu_options.Name = "Menu_options"
        Me.Menu_options.Size = New System.Drawing.Size(61, 20)
        Me.Menu_options.Text = "Options"
        '
        'Menu_options_langues
        '
        Me.Menu_options_langues.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Options_Langues_Francais, Me.Menu_Options_Langues_Anglais})
        Me.Menu_options_langues.Image = CType(resources.GetObject("Menu_options_langues.Image"), System.Drawing.Image)
        Me.Menu_options_langues.Name = "Menu_options_langues"
        Me.Menu_options_langues.Size = New System.Drawing.Size(180, 22)
        Me.Menu_options_langues.Text = "Langues"
        '
        'Menu_Options_Langues_Francais
        '
        Me.Menu_Options_Langues_Francais.Image = CType(resources.GetObject("Menu_Options_Langues_Francais.Image"), System.Drawing.Image)
        Me.Menu_Options_Langues_Francais.Name = "Menu_Options_Langues_Francais"
        Me.Menu_Options_Langues_Francais.Size = New System.Drawing.Size(117, 22)
        Me.Menu_Options_Langues_Francais.Text = "Français"
        '
        'Menu_Options_Langues_Anglais
        '
        Me.Menu_Options_Langues_Anglais.Image = CType(resources.GetObject("Menu_Options_Langues_Anglais.Image"), System.Drawing.Image)
        Me.Menu_Options_Langues_Anglais.Name = "Menu_Options_Langues_Anglais"
        Me.Menu_Options_Langues_Anglais.Size = New System.Drawing.Size(117, 22)
        Me.Menu_Options_Langues_Anglais.Text = "Anglais"
        '
        'Menu_options_affichage
        '
        Me.Menu_options_affichage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_options_minimum, Me.Menu_options_normal, Me.Menu_options_maximum})
        Me.Menu_options_affichage.Image = CType(resources.GetObject("Menu_options_affichage.Image"), System.Drawing.Image)
        Me.Menu_options_affichage.Name = "Menu_options_affichage"
        Me.Menu_options_affichage.Size = New System.Drawing.Size(180, 22)
        Me.Menu_options_affichage.Text = "Affichage"
        '
        'Menu_options_minimum
        '
        Me.Menu_options_minimum.Name = "Menu_options_minimum"
        Me.Menu_options_minimum.Size = New System.Drawing.Size(128, 22)
        Me.Menu_options_minimum.Text = "Minimum"
        '
        'Menu_options_normal
        '
        Me.Menu_options_normal.Name = "Menu_options_normal"
        Me.Menu_options_normal.Size = New System.Drawing.Size(128, 22)
        Me.Menu_options_normal.Text = "Normal"
        '
        'Menu_options_maximum
        '
        Me.Menu_options_maximum.Name = "Menu_options_maximum"
        Me.Menu_options_maximum.Size = New System.Drawing.Size(128, 22)
        Me.Menu_options_maximum.Text = "Maximum"
        '
        'Menu_options_filigrane_texte
        '
        Me.Menu_options_filigrane_texte.Image = CType(resources.GetObject("Menu_options_filigrane_texte.Image"), System.Drawing.Image)
        Me.Menu_options_filigrane_texte.Name = "Menu_options_filigrane_texte"
        Me.Menu_options_filigrane_texte.Size = New System.Drawing.Size(180, 22)
        Me.Menu_options_filigrane_texte.Text = "Filigrane texte"
        '
        'Menu_don
        '
        Me.Menu_don.Name = "Menu_don"
        Me.Menu_don.Size = New System.Drawing.Size(41, 20)
        Me.Menu_don.Text = "Don"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Aide_Aide, Me.ToolStripMenuItem3, Me.Menu_Aide_Apropos})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(24, 20)
        Me.ToolStripMenuItem1.Text = "?"
        '
        'Menu_Aide_Aide
        '
        Me.Menu_Aide_Aide.Image = CType(resources.GetObject("Menu_Aide_Aide.Image"), System.Drawing.Image)
        Me.Menu_Aide_Aide.Name = "Menu_Aide_Aide"
        Me.Menu_Aide_Aide.Size = New System.Drawing.Size(131, 22)
        Me.Menu_Aide_Aide.Text = "Aide"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(128, 6)
        '
        'Menu_Aide_Apropos
        '
        Me.Menu_Aide_Apropos.Image = CType(resources.GetObject("Menu_Aide_Apropos.Image"), System.Drawing.Image)
        Me.Menu_Aide_Apropos.Name = "Menu_Aide_Apropos"
        Me.Menu_Aide_Apropos.Size = New System.Drawing.Size(131, 22)
        Me.Menu_Aide_Apropos.Text = "A propos..."
        '
        'TableLayoutPanel_Form
        '
        Me.TableLayoutPanel_Form.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TableLayoutPanel_Form.ColumnCount = 3
        Me.TableLayoutPanel_Form.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel_Form.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Form.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel_Form.Controls.Add(Me.TableLayoutPanel_Principal, 1, 1)
        Me.TableLayoutPanel_Form.Controls.Add(Me.ListView_Traitement, 1, 2)
        Me.TableLayoutPanel_Form.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Form.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel_Form.Name = "TableLayoutPanel_Form"
        Me.TableLayoutPanel_Form.RowCount = 3
        Me.TableLayoutPanel_Form.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel_Form.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 500.0!))
        Me.TableLayoutPanel_Form.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel_Form.Size = New System.Drawing.Size(957, 613)
        Me.TableLayoutPanel_Form.TabIndex = 33
        '
        'TableLayoutPanel_Principal
        '
        Me.TableLayoutPanel_Principal.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TableLayoutPanel_Principal.ColumnCount = 4
        Me.TableLayoutPanel_Principal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel_Principal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 260.0!))
        Me.TableLayoutPanel_Principal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel_Principal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Principal.Controls.Add(Me.TableLayoutPanel1, 1, 1)
        Me.TableLayoutPanel_Principal.Controls.Add(Me.TableLayoutPanel_Mixer, 1, 0)
        Me.TableLayoutPanel_Principal.Controls.Add(Me.TableLayoutPanel_Filtre, 3, 0)
        Me.TableLayoutPanel_Principal.Controls.Add(Me.TableLayoutPanel_Selectionner_Images, 0, 0)
        Me.TableLayoutPanel_Principal.Controls.Add(Me.TableLayoutPanel_lancer_traitement, 0, 1)
        Me.TableLayoutPanel_Principal.Controls.Add(Me.TableLayoutPanel3, 3, 1)
        Me.TableLayoutPanel_Principal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Principal.Location = New System.Drawing.Point(8, 8)
        Me.TableLayoutPanel_Principal.Name = "TableLayoutPanel_Principal"
        Me.TableLayoutPanel_Principal.RowCount = 2
        Me.TableLayoutPanel_Principal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 400.0!))
        Me.TableLayoutPanel_Principal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Principal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel_Principal.Size = New System.Drawing.Size(941, 494)
        Me.TableLayoutPanel_Principal.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(203, 403)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(254, 88)
        Me.TableLayoutPanel1.TabIndex = 42
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel_filtre_dossier, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label_Filtre, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.TB_Filtre, 0, 2)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(254, 88)
        Me.TableLayoutPanel4.TabIndex = 1
        '
        'TableLayoutPanel_filtre_dossier
        '
        Me.TableLayoutPanel_filtre_dossier.ColumnCount = 2
        Me.TableLayoutPanel_filtre_dossier.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_filtre_dossier.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel_filtre_dossier.Controls.Add(Me.Btn_filtre, 1, 0)
        Me.TableLayoutPanel_filtre_dossier.Controls.Add(Me.CheckBox_Filtre, 0, 0)
        Me.TableLayoutPanel_filtre_dossier.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_filtre_dossier.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel_filtre_dossier.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel_filtre_dossier.Name = "TableLayoutPanel_filtre_dossier"
        Me.TableLayoutPanel_filtre_dossier.RowCount = 1
        Me.TableLayoutPanel_filtre_dossier.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_filtre_dossier.Size = New System.Drawing.Size(254, 30)
        Me.TableLayoutPanel_filtre_dossier.TabIndex = 2
        '
        'Btn_filtre
        '
        Me.Btn_filtre.BackColor = System.Drawing.Color.Transparent
        Me.Btn_filtre.BackgroundImage = CType(resources.GetObject("Btn_filtre.BackgroundImage"), System.Drawing.Image)
        Me.Btn_filtre.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_filtre.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Btn_filtre.FlatAppearance.BorderSize = 0
        Me.Btn_filtre.FlatAppearance.MouseDownBackColor = System.Drawing.Color.LightGray
        Me.Btn_filtre.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.Btn_filtre.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_filtre.ForeColor = System.Drawing.Color.LightGray
        Me.Btn_filtre.Location = New System.Drawing.Point(197, 3)
        Me.Btn_filtre.Name = "Btn_filtre"
        Me.Btn_filtre.Size = New System.Drawing.Size(44, 23)
        Me.Btn_filtre.TabIndex = 1
        Me.Btn_filtre.UseVisualStyleBackColor = False
        '
        'CheckBox_Filtre
        '
        Me.CheckBox_Filtre.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Filtre.AutoSize = True
        Me.CheckBox_Filtre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_Filtre.ForeColor = System.Drawing.Color.LightGray
        Me.CheckBox_Filtre.Location = New System.Drawing.Point(3, 5)
        Me.CheckBox_Filtre.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.CheckBox_Filtre.Name = "CheckBox_Filtre"
        Me.CheckBox_Filtre.Size = New System.Drawing.Size(191, 20)
        Me.CheckBox_Filtre.TabIndex = 0
        Me.CheckBox_Filtre.Text = "Filtre"
        Me.CheckBox_Filtre.UseVisualStyleBackColor = True
        '
        'Label_Filtre
        '
        Me.Label_Filtre.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Filtre.AutoSize = True
        Me.Label_Filtre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Filtre.ForeColor = System.Drawing.Color.LightGray
        Me.Label_Filtre.Location = New System.Drawing.Point(20, 37)
        Me.Label_Filtre.Margin = New System.Windows.Forms.Padding(20, 0, 3, 0)
        Me.Label_Filtre.Name = "Label_Filtre"
        Me.Label_Filtre.Size = New System.Drawing.Size(231, 16)
        Me.Label_Filtre.TabIndex = 3
        Me.Label_Filtre.Text = "Transparence"
        '
        'TB_Filtre
        '
        Me.TB_Filtre.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_Filtre.LargeChange = 1
        Me.TB_Filtre.Location = New System.Drawing.Point(20, 63)
        Me.TB_Filtre.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.TB_Filtre.Minimum = 1
        Me.TB_Filtre.Name = "TB_Filtre"
        Me.TB_Filtre.Size = New System.Drawing.Size(231, 22)
        Me.TB_Filtre.TabIndex = 4
        Me.TB_Filtre.Value = 1
        '
        'TableLayoutPanel_Mixer
        '
        Me.TableLayoutPanel_Mixer.ColumnCount = 1
        Me.TableLayoutPanel_Mixer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Mixer.Controls.Add(Me.TableLayoutPanel_GIF, 0, 4)
        Me.TableLayoutPanel_Mixer.Controls.Add(Me.TableLayoutPanel_Convertir, 0, 0)
        Me.TableLayoutPanel_Mixer.Controls.Add(Me.TableLayoutPanel_Redimentionner, 0, 1)
        Me.TableLayoutPanel_Mixer.Controls.Add(Me.TableLayoutPanel_Filigrane, 0, 5)
        Me.TableLayoutPanel_Mixer.Controls.Add(Me.TableLayoutPanel_Renommer, 0, 2)
        Me.TableLayoutPanel_Mixer.Controls.Add(Me.TableLayoutPanel_Effet, 0, 3)
        Me.TableLayoutPanel_Mixer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Mixer.Location = New System.Drawing.Point(203, 3)
        Me.TableLayoutPanel_Mixer.Name = "TableLayoutPanel_Mixer"
        Me.TableLayoutPanel_Mixer.RowCount = 6
        Me.TableLayoutPanel_Mixer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel_Mixer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel_Mixer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel_Mixer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel_Mixer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel_Mixer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Mixer.Size = New System.Drawing.Size(254, 394)
        Me.TableLayoutPanel_Mixer.TabIndex = 1
        '
        'TableLayoutPanel_GIF
        '
        Me.TableLayoutPanel_GIF.ColumnCount = 2
        Me.TableLayoutPanel_GIF.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 194.0!))
        Me.TableLayoutPanel_GIF.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_GIF.Controls.Add(Me.Delay_AnimGIF, 1, 0)
        Me.TableLayoutPanel_GIF.Controls.Add(Me.CheckBox_AnimGIF, 0, 0)
        Me.TableLayoutPanel_GIF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_GIF.Location = New System.Drawing.Point(0, 180)
        Me.TableLayoutPanel_GIF.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel_GIF.Name = "TableLayoutPanel_GIF"
        Me.TableLayoutPanel_GIF.RowCount = 1
        Me.TableLayoutPanel_GIF.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_GIF.Size = New System.Drawing.Size(254, 30)
        Me.TableLayoutPanel_GIF.TabIndex = 4
        '
        'Delay_AnimGIF
        '
        Me.Delay_AnimGIF.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Delay_AnimGIF.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Delay_AnimGIF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Delay_AnimGIF.ForeColor = System.Drawing.Color.LightGray
        Me.Delay_AnimGIF.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.Delay_AnimGIF.Location = New System.Drawing.Point(197, 5)
        Me.Delay_AnimGIF.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.Delay_AnimGIF.Name = "Delay_AnimGIF"
        Me.Delay_AnimGIF.Size = New System.Drawing.Size(54, 20)
        Me.Delay_AnimGIF.TabIndex = 25
        Me.Delay_AnimGIF.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'CheckBox_AnimGIF
        '
        Me.CheckBox_AnimGIF.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_AnimGIF.AutoSize = True
        Me.CheckBox_AnimGIF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_AnimGIF.ForeColor = System.Drawing.Color.LightGray
        Me.CheckBox_AnimGIF.Location = New System.Drawing.Point(3, 5)
        Me.CheckBox_AnimGIF.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.CheckBox_AnimGIF.Name = "CheckBox_AnimGIF"
        Me.CheckBox_AnimGIF.Size = New System.Drawing.Size(191, 20)
        Me.CheckBox_AnimGIF.TabIndex = 24
        Me.CheckBox_AnimGIF.Text = "Image Animé (GIF)"
        Me.CheckBox_AnimGIF.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel_Convertir
        '
        Me.TableLayoutPanel_Convertir.ColumnCount = 2
        Me.TableLayoutPanel_Convertir.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 194.0!))
        Me.TableLayoutPanel_Convertir.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Convertir.Controls.Add(Me.ComboBox_Convertir, 1, 0)
        Me.TableLayoutPanel_Convertir.Controls.Add(Me.CheckBox_Convert, 0, 0)
        Me.TableLayoutPanel_Convertir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Convertir.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel_Convertir.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel_Convertir.Name = "TableLayoutPanel_Convertir"
        Me.TableLayoutPanel_Convertir.RowCount = 1
        Me.TableLayoutPanel_Convertir.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Convertir.Size = New System.Drawing.Size(254, 30)
        Me.TableLayoutPanel_Convertir.TabIndex = 0
        '
        'ComboBox_Convertir
        '
        Me.ComboBox_Convertir.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_Convertir.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ComboBox_Convertir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_Convertir.ForeColor = System.Drawing.Color.LightGray
        Me.ComboBox_Convertir.FormattingEnabled = True
        Me.ComboBox_Convertir.Items.AddRange(New Object() {"BMP", "GIF", "JPG", "PNG"})
        Me.ComboBox_Convertir.Location = New System.Drawing.Point(197, 4)
        Me.ComboBox_Convertir.Margin = New System.Windows.Forms.Padding(3, 0, 4, 0)
        Me.ComboBox_Convertir.Name = "ComboBox_Convertir"
        Me.ComboBox_Convertir.Size = New System.Drawing.Size(53, 21)
        Me.ComboBox_Convertir.TabIndex = 4
        '
        'CheckBox_Convert
        '
        Me.CheckBox_Convert.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Convert.AutoSize = True
        Me.CheckBox_Convert.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_Convert.ForeColor = System.Drawing.Color.LightGray
        Me.CheckBox_Convert.Location = New System.Drawing.Point(3, 5)
        Me.CheckBox_Convert.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.CheckBox_Convert.Name = "CheckBox_Convert"
        Me.CheckBox_Convert.Size = New System.Drawing.Size(191, 20)
        Me.CheckBox_Convert.TabIndex = 11
        Me.CheckBox_Convert.Text = "Convertir"
        Me.CheckBox_Convert.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel_Redimentionner
        '
        Me.TableLayoutPanel_Redimentionner.ColumnCount = 2
        Me.TableLayoutPanel_Redimentionner.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 194.0!))
        Me.TableLayoutPanel_Redimentionner.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Redimentionner.Controls.Add(Me.CheckBox_Redim, 0, 0)
        Me.TableLayoutPanel_Redimentionner.Controls.Add(Me.NumericUpDown_Redim, 1, 0)
        Me.TableLayoutPanel_Redimentionner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Redimentionner.Location = New System.Drawing.Point(0, 30)
        Me.TableLayoutPanel_Redimentionner.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel_Redimentionner.Name = "TableLayoutPanel_Redimentionner"
        Me.TableLayoutPanel_Redimentionner.RowCount = 1
        Me.TableLayoutPanel_Redimentionner.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Redimentionner.Size = New System.Drawing.Size(254, 30)
        Me.TableLayoutPanel_Redimentionner.TabIndex = 1
        '
        'CheckBox_Redim
        '
        Me.CheckBox_Redim.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Redim.AutoSize = True
        Me.CheckBox_Redim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_Redim.ForeColor = System.Drawing.Color.LightGray
        Me.CheckBox_Redim.Location = New System.Drawing.Point(3, 5)
        Me.CheckBox_Redim.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.CheckBox_Redim.Name = "CheckBox_Redim"
        Me.CheckBox_Redim.Size = New System.Drawing.Size(191, 20)
        Me.CheckBox_Redim.TabIndex = 12
        Me.CheckBox_Redim.Text = "Redimensionner"
        Me.CheckBox_Redim.UseVisualStyleBackColor = True
        '
        'NumericUpDown_Redim
        '
        Me.NumericUpDown_Redim.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDown_Redim.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.NumericUpDown_Redim.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NumericUpDown_Redim.ForeColor = System.Drawing.Color.LightGray
        Me.NumericUpDown_Redim.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_Redim.Location = New System.Drawing.Point(197, 7)
        Me.NumericUpDown_Redim.Maximum = New Decimal(New Integer() {9990, 0, 0, 0})
        Me.NumericUpDown_Redim.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown_Redim.Name = "NumericUpDown_Redim"
        Me.NumericUpDown_Redim.Size = New System.Drawing.Size(54, 16)
        Me.NumericUpDown_Redim.TabIndex = 27
        Me.NumericUpDown_Redim.Value = New Decimal(New Integer() {1280, 0, 0, 0})
        '
        'TableLayoutPanel_Filigrane
        '
        Me.TableLayoutPanel_Filigrane.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TableLayoutPanel_Filigrane.ColumnCount = 1
        Me.TableLayoutPanel_Filigrane.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Filigrane.Controls.Add(Me.Label_Opacity, 0, 1)
        Me.TableLayoutPanel_Filigrane.Controls.Add(Me.TableLayoutPanel_Filigrane45, 0, 0)
        Me.TableLayoutPanel_Filigrane.Controls.Add(Me.TB_Taille, 0, 4)
        Me.TableLayoutPanel_Filigrane.Controls.Add(Me.Label_Filigrane_Size, 0, 3)
        Me.TableLayoutPanel_Filigrane.Controls.Add(Me.TB_Opacity, 0, 2)
        Me.TableLayoutPanel_Filigrane.Controls.Add(Me.TableLayoutPanel_Filigrane_emplacement, 0, 5)
        Me.TableLayoutPanel_Filigrane.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Filigrane.Location = New System.Drawing.Point(0, 210)
        Me.TableLayoutPanel_Filigrane.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel_Filigrane.Name = "TableLayoutPanel_Filigrane"
        Me.TableLayoutPanel_Filigrane.RowCount = 6
        Me.TableLayoutPanel_Filigrane.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel_Filigrane.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel_Filigrane.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel_Filigrane.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel_Filigrane.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel_Filigrane.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel_Filigrane.Size = New System.Drawing.Size(254, 184)
        Me.TableLayoutPanel_Filigrane.TabIndex = 31
        '
        'Label_Opacity
        '
        Me.Label_Opacity.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Opacity.AutoSize = True
        Me.Label_Opacity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Opacity.ForeColor = System.Drawing.Color.LightGray
        Me.Label_Opacity.Location = New System.Drawing.Point(20, 37)
        Me.Label_Opacity.Margin = New System.Windows.Forms.Padding(20, 0, 3, 0)
        Me.Label_Opacity.Name = "Label_Opacity"
        Me.Label_Opacity.Size = New System.Drawing.Size(231, 16)
        Me.Label_Opacity.TabIndex = 30
        Me.Label_Opacity.Text = "Transparence"
        '
        'TableLayoutPanel_Filigrane45
        '
        Me.TableLayoutPanel_Filigrane45.ColumnCount = 3
        Me.TableLayoutPanel_Filigrane45.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Filigrane45.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel_Filigrane45.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel_Filigrane45.Controls.Add(Me.CheckBox_Filigrane, 0, 0)
        Me.TableLayoutPanel_Filigrane45.Controls.Add(Me.Btn_filigrane, 2, 0)
        Me.TableLayoutPanel_Filigrane45.Controls.Add(Me.CheckBox_45, 1, 0)
        Me.TableLayoutPanel_Filigrane45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Filigrane45.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel_Filigrane45.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel_Filigrane45.Name = "TableLayoutPanel_Filigrane45"
        Me.TableLayoutPanel_Filigrane45.RowCount = 1
        Me.TableLayoutPanel_Filigrane45.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Filigrane45.Size = New System.Drawing.Size(254, 30)
        Me.TableLayoutPanel_Filigrane45.TabIndex = 0
        '
        'CheckBox_Filigrane
        '
        Me.CheckBox_Filigrane.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Filigrane.AutoSize = True
        Me.CheckBox_Filigrane.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_Filigrane.ForeColor = System.Drawing.Color.LightGray
        Me.CheckBox_Filigrane.Location = New System.Drawing.Point(3, 5)
        Me.CheckBox_Filigrane.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.CheckBox_Filigrane.Name = "CheckBox_Filigrane"
        Me.CheckBox_Filigrane.Size = New System.Drawing.Size(131, 20)
        Me.CheckBox_Filigrane.TabIndex = 14
        Me.CheckBox_Filigrane.Text = "Filigrane"
        Me.CheckBox_Filigrane.UseVisualStyleBackColor = True
        '
        'Btn_filigrane
        '
        Me.Btn_filigrane.BackColor = System.Drawing.Color.Transparent
        Me.Btn_filigrane.BackgroundImage = CType(resources.GetObject("Btn_filigrane.BackgroundImage"), System.Drawing.Image)
        Me.Btn_filigrane.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_filigrane.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn_filigrane.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Btn_filigrane.FlatAppearance.BorderSize = 0
        Me.Btn_filigrane.FlatAppearance.MouseDownBackColor = System.Drawing.Color.LightGray
        Me.Btn_filigrane.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.Btn_filigrane.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_filigrane.ForeColor = System.Drawing.Color.LightGray
        Me.Btn_filigrane.Location = New System.Drawing.Point(197, 3)
        Me.Btn_filigrane.Name = "Btn_filigrane"
        Me.Btn_filigrane.Size = New System.Drawing.Size(54, 24)
        Me.Btn_filigrane.TabIndex = 27
        Me.Btn_filigrane.UseVisualStyleBackColor = False
        '
        'CheckBox_45
        '
        Me.CheckBox_45.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_45.AutoSize = True
        Me.CheckBox_45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_45.ForeColor = System.Drawing.Color.LightGray
        Me.CheckBox_45.Location = New System.Drawing.Point(137, 5)
        Me.CheckBox_45.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.CheckBox_45.Name = "CheckBox_45"
        Me.CheckBox_45.Size = New System.Drawing.Size(57, 20)
        Me.CheckBox_45.TabIndex = 28
        Me.CheckBox_45.Text = "45°"
        Me.CheckBox_45.UseVisualStyleBackColor = True
        '
        'TB_Taille
        '
        Me.TB_Taille.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TB_Taille.LargeChange = 1
        Me.TB_Taille.Location = New System.Drawing.Point(20, 123)
        Me.TB_Taille.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.TB_Taille.Minimum = 1
        Me.TB_Taille.Name = "TB_Taille"
        Me.TB_Taille.Size = New System.Drawing.Size(231, 24)
        Me.TB_Taille.TabIndex = 31
        Me.TB_Taille.Value = 1
        '
        'Label_Filigrane_Size
        '
        Me.Label_Filigrane_Size.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Filigrane_Size.AutoSize = True
        Me.Label_Filigrane_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Filigrane_Size.ForeColor = System.Drawing.Color.LightGray
        Me.Label_Filigrane_Size.Location = New System.Drawing.Point(20, 97)
        Me.Label_Filigrane_Size.Margin = New System.Windows.Forms.Padding(20, 0, 3, 0)
        Me.Label_Filigrane_Size.Name = "Label_Filigrane_Size"
        Me.Label_Filigrane_Size.Size = New System.Drawing.Size(231, 16)
        Me.Label_Filigrane_Size.TabIndex = 24
        Me.Label_Filigrane_Size.Text = "Taille (en % de l'image)"
        '
        'TB_Opacity
        '
        Me.TB_Opacity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TB_Opacity.LargeChange = 1
        Me.TB_Opacity.Location = New System.Drawing.Point(20, 63)
        Me.TB_Opacity.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.TB_Opacity.Minimum = 1
        Me.TB_Opacity.Name = "TB_Opacity"
        Me.TB_Opacity.Size = New System.Drawing.Size(231, 24)
        Me.TB_Opacity.TabIndex = 29
        Me.TB_Opacity.Value = 1
        '
        'TableLayoutPanel_Filigrane_emplacement
        '
        Me.TableLayoutPanel_Filigrane_emplacement.ColumnCount = 2
        Me.TableLayoutPanel_Filigrane_emplacement.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel_Filigrane_emplacement.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Filigrane_emplacement.Controls.Add(Me.ComboBox_Filigrane, 1, 0)
        Me.TableLayoutPanel_Filigrane_emplacement.Controls.Add(Me.Label_Filigrane_Emplacement, 0, 0)
        Me.TableLayoutPanel_Filigrane_emplacement.Location = New System.Drawing.Point(0, 150)
        Me.TableLayoutPanel_Filigrane_emplacement.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel_Filigrane_emplacement.Name = "TableLayoutPanel_Filigrane_emplacement"
        Me.TableLayoutPanel_Filigrane_emplacement.RowCount = 1
        Me.TableLayoutPanel_Filigrane_emplacement.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Filigrane_emplacement.Size = New System.Drawing.Size(248, 30)
        Me.TableLayoutPanel_Filigrane_emplacement.TabIndex = 32
        '
        'ComboBox_Filigrane
        '
        Me.ComboBox_Filigrane.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_Filigrane.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ComboBox_Filigrane.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_Filigrane.ForeColor = System.Drawing.Color.LightGray
        Me.ComboBox_Filigrane.FormattingEnabled = True
        Me.ComboBox_Filigrane.Location = New System.Drawing.Point(133, 4)
        Me.ComboBox_Filigrane.Name = "ComboBox_Filigrane"
        Me.ComboBox_Filigrane.Size = New System.Drawing.Size(112, 21)
        Me.ComboBox_Filigrane.TabIndex = 13
        '
        'Label_Filigrane_Emplacement
        '
        Me.Label_Filigrane_Emplacement.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Filigrane_Emplacement.AutoSize = True
        Me.Label_Filigrane_Emplacement.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Filigrane_Emplacement.ForeColor = System.Drawing.Color.LightGray
        Me.Label_Filigrane_Emplacement.Location = New System.Drawing.Point(20, 7)
        Me.Label_Filigrane_Emplacement.Margin = New System.Windows.Forms.Padding(20, 0, 3, 0)
        Me.Label_Filigrane_Emplacement.Name = "Label_Filigrane_Emplacement"
        Me.Label_Filigrane_Emplacement.Size = New System.Drawing.Size(107, 16)
        Me.Label_Filigrane_Emplacement.TabIndex = 26
        Me.Label_Filigrane_Emplacement.Text = "Emplacement"
        '
        'TableLayoutPanel_Renommer
        '
        Me.TableLayoutPanel_Renommer.ColumnCount = 2
        Me.TableLayoutPanel_Renommer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 194.0!))
        Me.TableLayoutPanel_Renommer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Renommer.Controls.Add(Me.NumericUpDown_NB_digit, 1, 2)
        Me.TableLayoutPanel_Renommer.Controls.Add(Me.NumericUpDown_Start_Digit, 1, 1)
        Me.TableLayoutPanel_Renommer.Controls.Add(Me.Label_Renommer_NB_digit, 0, 2)
        Me.TableLayoutPanel_Renommer.Controls.Add(Me.Label_Renommer_Start, 0, 1)
        Me.TableLayoutPanel_Renommer.Controls.Add(Me.CheckBox_Renommer, 0, 0)
        Me.TableLayoutPanel_Renommer.Controls.Add(Me.TextBox_Renommer, 1, 0)
        Me.TableLayoutPanel_Renommer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Renommer.Location = New System.Drawing.Point(0, 60)
        Me.TableLayoutPanel_Renommer.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel_Renommer.Name = "TableLayoutPanel_Renommer"
        Me.TableLayoutPanel_Renommer.RowCount = 3
        Me.TableLayoutPanel_Renommer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel_Renommer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel_Renommer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel_Renommer.Size = New System.Drawing.Size(254, 90)
        Me.TableLayoutPanel_Renommer.TabIndex = 2
        '
        'NumericUpDown_NB_digit
        '
        Me.NumericUpDown_NB_digit.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDown_NB_digit.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.NumericUpDown_NB_digit.ForeColor = System.Drawing.Color.LightGray
        Me.NumericUpDown_NB_digit.Location = New System.Drawing.Point(197, 65)
        Me.NumericUpDown_NB_digit.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_NB_digit.Name = "NumericUpDown_NB_digit"
        Me.NumericUpDown_NB_digit.Size = New System.Drawing.Size(54, 20)
        Me.NumericUpDown_NB_digit.TabIndex = 20
        Me.NumericUpDown_NB_digit.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'NumericUpDown_Start_Digit
        '
        Me.NumericUpDown_Start_Digit.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDown_Start_Digit.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.NumericUpDown_Start_Digit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown_Start_Digit.ForeColor = System.Drawing.Color.LightGray
        Me.NumericUpDown_Start_Digit.Location = New System.Drawing.Point(197, 35)
        Me.NumericUpDown_Start_Digit.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown_Start_Digit.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Start_Digit.Name = "NumericUpDown_Start_Digit"
        Me.NumericUpDown_Start_Digit.Size = New System.Drawing.Size(54, 20)
        Me.NumericUpDown_Start_Digit.TabIndex = 21
        Me.NumericUpDown_Start_Digit.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label_Renommer_NB_digit
        '
        Me.Label_Renommer_NB_digit.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Renommer_NB_digit.AutoSize = True
        Me.Label_Renommer_NB_digit.ForeColor = System.Drawing.Color.LightGray
        Me.Label_Renommer_NB_digit.Location = New System.Drawing.Point(20, 68)
        Me.Label_Renommer_NB_digit.Margin = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.Label_Renommer_NB_digit.Name = "Label_Renommer_NB_digit"
        Me.Label_Renommer_NB_digit.Size = New System.Drawing.Size(174, 13)
        Me.Label_Renommer_NB_digit.TabIndex = 23
        Me.Label_Renommer_NB_digit.Text = "Nombre de chiffres"
        '
        'Label_Renommer_Start
        '
        Me.Label_Renommer_Start.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Renommer_Start.AutoSize = True
        Me.Label_Renommer_Start.ForeColor = System.Drawing.Color.LightGray
        Me.Label_Renommer_Start.Location = New System.Drawing.Point(20, 38)
        Me.Label_Renommer_Start.Margin = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.Label_Renommer_Start.Name = "Label_Renommer_Start"
        Me.Label_Renommer_Start.Size = New System.Drawing.Size(174, 13)
        Me.Label_Renommer_Start.TabIndex = 22
        Me.Label_Renommer_Start.Text = "Commencer à"
        Me.Label_Renommer_Start.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox_Renommer
        '
        Me.CheckBox_Renommer.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Renommer.AutoSize = True
        Me.CheckBox_Renommer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_Renommer.ForeColor = System.Drawing.Color.LightGray
        Me.CheckBox_Renommer.Location = New System.Drawing.Point(3, 5)
        Me.CheckBox_Renommer.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.CheckBox_Renommer.Name = "CheckBox_Renommer"
        Me.CheckBox_Renommer.Size = New System.Drawing.Size(191, 20)
        Me.CheckBox_Renommer.TabIndex = 19
        Me.CheckBox_Renommer.Text = "Renommer"
        Me.CheckBox_Renommer.UseVisualStyleBackColor = True
        '
        'TextBox_Renommer
        '
        Me.TextBox_Renommer.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Renommer.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextBox_Renommer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Renommer.ForeColor = System.Drawing.Color.LightGray
        Me.TextBox_Renommer.Location = New System.Drawing.Point(194, 5)
        Me.TextBox_Renommer.Margin = New System.Windows.Forms.Padding(0, 0, 4, 0)
        Me.TextBox_Renommer.Name = "TextBox_Renommer"
        Me.TextBox_Renommer.Size = New System.Drawing.Size(56, 20)
        Me.TextBox_Renommer.TabIndex = 18
        '
        'TableLayoutPanel_Effet
        '
        Me.TableLayoutPanel_Effet.ColumnCount = 2
        Me.TableLayoutPanel_Effet.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel_Effet.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Effet.Controls.Add(Me.ComboBox_Effect, 1, 0)
        Me.TableLayoutPanel_Effet.Controls.Add(Me.CheckBox_Effect, 0, 0)
        Me.TableLayoutPanel_Effet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Effet.Location = New System.Drawing.Point(0, 150)
        Me.TableLayoutPanel_Effet.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel_Effet.Name = "TableLayoutPanel_Effet"
        Me.TableLayoutPanel_Effet.RowCount = 1
        Me.TableLayoutPanel_Effet.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Effet.Size = New System.Drawing.Size(254, 30)
        Me.TableLayoutPanel_Effet.TabIndex = 3
        '
        'ComboBox_Effect
        '
        Me.ComboBox_Effect.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_Effect.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ComboBox_Effect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_Effect.ForeColor = System.Drawing.Color.LightGray
        Me.ComboBox_Effect.FormattingEnabled = True
        Me.ComboBox_Effect.Items.AddRange(New Object() {"Monochrome", "Noir et blanc", "Sépia", "Cadre (1)", "Cadre (2)", "Ombre", "Cartoon", "Arrondi"})
        Me.ComboBox_Effect.Location = New System.Drawing.Point(133, 4)
        Me.ComboBox_Effect.Name = "ComboBox_Effect"
        Me.ComboBox_Effect.Size = New System.Drawing.Size(118, 21)
        Me.ComboBox_Effect.TabIndex = 29
        '
        'CheckBox_Effect
        '
        Me.CheckBox_Effect.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Effect.AutoSize = True
        Me.CheckBox_Effect.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_Effect.ForeColor = System.Drawing.Color.LightGray
        Me.CheckBox_Effect.Location = New System.Drawing.Point(3, 5)
        Me.CheckBox_Effect.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.CheckBox_Effect.Name = "CheckBox_Effect"
        Me.CheckBox_Effect.Size = New System.Drawing.Size(127, 20)
        Me.CheckBox_Effect.TabIndex = 28
        Me.CheckBox_Effect.Text = "Effet"
        Me.CheckBox_Effect.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel_Filtre
        '
        Me.TableLayoutPanel_Filtre.ColumnCount = 1
        Me.TableLayoutPanel_Filtre.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Filtre.Controls.Add(Me.TableLayoutPanel_Affichage_traitement, 0, 0)
        Me.TableLayoutPanel_Filtre.Controls.Add(Me.PictureBox_image_traitement, 0, 1)
        Me.TableLayoutPanel_Filtre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Filtre.Location = New System.Drawing.Point(468, 3)
        Me.TableLayoutPanel_Filtre.Name = "TableLayoutPanel_Filtre"
        Me.TableLayoutPanel_Filtre.RowCount = 2
        Me.TableLayoutPanel_Filtre.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel_Filtre.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Filtre.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel_Filtre.Size = New System.Drawing.Size(470, 394)
        Me.TableLayoutPanel_Filtre.TabIndex = 36
        '
        'TableLayoutPanel_Affichage_traitement
        '
        Me.TableLayoutPanel_Affichage_traitement.ColumnCount = 1
        Me.TableLayoutPanel_Affichage_traitement.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Affichage_traitement.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel_Affichage_traitement.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel_Affichage_traitement.Controls.Add(Me.Label_image_traitement, 0, 0)
        Me.TableLayoutPanel_Affichage_traitement.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Affichage_traitement.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel_Affichage_traitement.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel_Affichage_traitement.Name = "TableLayoutPanel_Affichage_traitement"
        Me.TableLayoutPanel_Affichage_traitement.RowCount = 1
        Me.TableLayoutPanel_Affichage_traitement.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Affichage_traitement.Size = New System.Drawing.Size(470, 30)
        Me.TableLayoutPanel_Affichage_traitement.TabIndex = 32
        '
        'Label_image_traitement
        '
        Me.Label_image_traitement.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_image_traitement.AutoSize = True
        Me.Label_image_traitement.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_image_traitement.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.Label_image_traitement.Location = New System.Drawing.Point(3, 5)
        Me.Label_image_traitement.Name = "Label_image_traitement"
        Me.Label_image_traitement.Size = New System.Drawing.Size(464, 20)
        Me.Label_image_traitement.TabIndex = 36
        Me.Label_image_traitement.Text = "Affichage traitement de l'image"
        Me.Label_image_traitement.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox_image_traitement
        '
        Me.PictureBox_image_traitement.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PictureBox_image_traitement.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_image_traitement.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox_image_traitement.Image = My.Resources.Resources.image_coul
        Me.PictureBox_image_traitement.Location = New System.Drawing.Point(3, 33)
        Me.PictureBox_image_traitement.Name = "PictureBox_image_traitement"
        Me.PictureBox_image_traitement.Size = New System.Drawing.Size(464, 358)
        Me.PictureBox_image_traitement.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_image_traitement.TabIndex = 35
        Me.PictureBox_image_traitement.TabStop = False
        '
        'TableLayoutPanel_Selectionner_Images
        '
        Me.TableLayoutPanel_Selectionner_Images.ColumnCount = 1
        Me.TableLayoutPanel_Selectionner_Images.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Selectionner_Images.Controls.Add(Me.Button_Select, 0, 0)
        Me.TableLayoutPanel_Selectionner_Images.Controls.Add(Me.Label_Nb_Fich, 0, 1)
        Me.TableLayoutPanel_Selectionner_Images.Controls.Add(Me.TableLayoutPanel_Filigrane_image, 0, 2)
        Me.TableLayoutPanel_Selectionner_Images.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Selectionner_Images.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel_Selectionner_Images.Name = "TableLayoutPanel_Selectionner_Images"
        Me.TableLayoutPanel_Selectionner_Images.RowCount = 3
        Me.TableLayoutPanel_Selectionner_Images.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.TableLayoutPanel_Selectionner_Images.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel_Selectionner_Images.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Selectionner_Images.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel_Selectionner_Images.Size = New System.Drawing.Size(194, 394)
        Me.TableLayoutPanel_Selectionner_Images.TabIndex = 39
        '
        'Button_Select
        '
        Me.Button_Select.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button_Select.BackgroundImage = CType(resources.GetObject("Button_Select.BackgroundImage"), System.Drawing.Image)
        Me.Button_Select.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Select.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_Select.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Button_Select.FlatAppearance.BorderSize = 0
        Me.Button_Select.FlatAppearance.MouseDownBackColor = System.Drawing.Color.LightGray
        Me.Button_Select.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.Button_Select.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Select.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Select.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.Button_Select.Location = New System.Drawing.Point(6, 6)
        Me.Button_Select.Margin = New System.Windows.Forms.Padding(6)
        Me.Button_Select.Name = "Button_Select"
        Me.Button_Select.Size = New System.Drawing.Size(182, 168)
        Me.Button_Select.TabIndex = 0
        Me.Button_Select.Text = "Selectionner ou déposer des images "
        Me.Button_Select.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Select.UseVisualStyleBackColor = False
        '
        'Label_Nb_Fich
        '
        Me.Label_Nb_Fich.AutoSize = True
        Me.Label_Nb_Fich.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Nb_Fich.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Nb_Fich.ForeColor = System.Drawing.Color.LightGray
        Me.Label_Nb_Fich.Location = New System.Drawing.Point(3, 180)
        Me.Label_Nb_Fich.Name = "Label_Nb_Fich"
        Me.Label_Nb_Fich.Size = New System.Drawing.Size(188, 30)
        Me.Label_Nb_Fich.TabIndex = 30
        Me.Label_Nb_Fich.Text = "Nombre d'image(s) : 0"
        Me.Label_Nb_Fich.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel_Filigrane_image
        '
        Me.TableLayoutPanel_Filigrane_image.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TableLayoutPanel_Filigrane_image.ColumnCount = 1
        Me.TableLayoutPanel_Filigrane_image.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Filigrane_image.Controls.Add(Me.PictureBox_Logo, 0, 0)
        Me.TableLayoutPanel_Filigrane_image.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Filigrane_image.Location = New System.Drawing.Point(3, 213)
        Me.TableLayoutPanel_Filigrane_image.Name = "TableLayoutPanel_Filigrane_image"
        Me.TableLayoutPanel_Filigrane_image.RowCount = 2
        Me.TableLayoutPanel_Filigrane_image.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.TableLayoutPanel_Filigrane_image.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Filigrane_image.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel_Filigrane_image.Size = New System.Drawing.Size(188, 178)
        Me.TableLayoutPanel_Filigrane_image.TabIndex = 31
        '
        'PictureBox_Logo
        '
        Me.PictureBox_Logo.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PictureBox_Logo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_Logo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_Logo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox_Logo.Image = My.Resources.Resources.photo
        Me.PictureBox_Logo.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox_Logo.Name = "PictureBox_Logo"
        Me.PictureBox_Logo.Size = New System.Drawing.Size(182, 174)
        Me.PictureBox_Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Logo.TabIndex = 38
        Me.PictureBox_Logo.TabStop = False
        '
        'TableLayoutPanel_lancer_traitement
        '
        Me.TableLayoutPanel_lancer_traitement.ColumnCount = 1
        Me.TableLayoutPanel_lancer_traitement.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_lancer_traitement.Controls.Add(Me.Button_Mixer, 0, 1)
        Me.TableLayoutPanel_lancer_traitement.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_lancer_traitement.Location = New System.Drawing.Point(3, 403)
        Me.TableLayoutPanel_lancer_traitement.Name = "TableLayoutPanel_lancer_traitement"
        Me.TableLayoutPanel_lancer_traitement.RowCount = 2
        Me.TableLayoutPanel_lancer_traitement.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_lancer_traitement.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel_lancer_traitement.Size = New System.Drawing.Size(194, 88)
        Me.TableLayoutPanel_lancer_traitement.TabIndex = 40
        '
        'Button_Mixer
        '
        Me.Button_Mixer.BackgroundImage = My.Resources.Resources.ok
        Me.Button_Mixer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Mixer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_Mixer.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Button_Mixer.FlatAppearance.BorderSize = 0
        Me.Button_Mixer.FlatAppearance.MouseDownBackColor = System.Drawing.Color.LightGray
        Me.Button_Mixer.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.Button_Mixer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Mixer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Mixer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.Button_Mixer.Location = New System.Drawing.Point(3, 11)
        Me.Button_Mixer.Name = "Button_Mixer"
        Me.Button_Mixer.Size = New System.Drawing.Size(188, 74)
        Me.Button_Mixer.TabIndex = 0
        Me.Button_Mixer.Text = "Lancer le traitement"
        Me.Button_Mixer.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Mixer.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 278.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox_Filtre, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Button_Out, 2, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(468, 403)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(470, 88)
        Me.TableLayoutPanel3.TabIndex = 43
        '
        'PictureBox_Filtre
        '
        Me.PictureBox_Filtre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox_Filtre.Image = My.Resources.Resources.image_coul
        Me.PictureBox_Filtre.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox_Filtre.Name = "PictureBox_Filtre"
        Me.PictureBox_Filtre.Size = New System.Drawing.Size(94, 82)
        Me.PictureBox_Filtre.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Filtre.TabIndex = 0
        Me.PictureBox_Filtre.TabStop = False
        '
        'Button_Out
        '
        Me.Button_Out.BackgroundImage = CType(resources.GetObject("Button_Out.BackgroundImage"), System.Drawing.Image)
        Me.Button_Out.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Out.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_Out.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Button_Out.FlatAppearance.BorderSize = 0
        Me.Button_Out.FlatAppearance.MouseDownBackColor = System.Drawing.Color.LightGray
        Me.Button_Out.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.Button_Out.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Out.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Out.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.Button_Out.Location = New System.Drawing.Point(195, 3)
        Me.Button_Out.Name = "Button_Out"
        Me.Button_Out.Size = New System.Drawing.Size(272, 82)
        Me.Button_Out.TabIndex = 1
        Me.Button_Out.Text = "Ouvrir le dossier"
        Me.Button_Out.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Out.UseVisualStyleBackColor = True
        '
        'ListView_Traitement
        '
        Me.ListView_Traitement.BackColor = System.Drawing.Color.LightGray
        Me.ListView_Traitement.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView_Traitement.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView_Traitement.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView_Traitement.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ListView_Traitement.HideSelection = False
        Me.ListView_Traitement.Location = New System.Drawing.Point(15, 515)
        Me.ListView_Traitement.Margin = New System.Windows.Forms.Padding(10)
        Me.ListView_Traitement.Name = "ListView_Traitement"
        Me.ListView_Traitement.Size = New System.Drawing.Size(927, 88)
        Me.ListView_Traitement.TabIndex = 2
        Me.ListView_Traitement.UseCompatibleStateImageBehavior = False
        Me.ListView_Traitement.View = System.Windows.Forms.View.Details
        '
        'ImageList_traitement
        '
        Me.ImageList_traitement.ImageStream = CType(resources.GetObject("ImageList_traitement.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_traitement.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_traitement.Images.SetKeyName(0, "carre_gris.png")
        Me.ImageList_traitement.Images.SetKeyName(1, "grid_noir.png")
        Me.ImageList_traitement.Images.SetKeyName(2, "convert.png")
        Me.ImageList_traitement.Images.SetKeyName(3, "mogrify.png")
        Me.ImageList_traitement.Images.SetKeyName(4, "Composite.png")
        '
        'FormPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(957, 659)
        Me.Controls.Add(Me.TableLayoutPanel_Form)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ImagesMixer"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TableLayoutPanel_Form.ResumeLayout(False)
        Me.TableLayoutPanel_Principal.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel_filtre_dossier.ResumeLayout(False)
        Me.TableLayoutPanel_filtre_dossier.PerformLayout()
        CType(Me.TB_Filtre, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel_Mixer.ResumeLayout(False)
        Me.TableLayoutPanel_GIF.ResumeLayout(False)
        Me.TableLayoutPanel_GIF.PerformLayout()
        CType(Me.Delay_AnimGIF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel_Convertir.ResumeLayout(False)
        Me.TableLayoutPanel_Convertir.PerformLayout()
        Me.TableLayoutPanel_Redimentionner.ResumeLayout(False)
        Me.TableLayoutPanel_Redimentionner.PerformLayout()
        CType(Me.NumericUpDown_Redim, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel_Filigrane.ResumeLayout(False)
        Me.TableLayoutPanel_Filigrane.PerformLayout()
        Me.TableLayoutPanel_Filigrane45.ResumeLayout(False)
        Me.TableLayoutPanel_Filigrane45.PerformLayout()
        CType(Me.TB_Taille, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_Opacity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel_Filigrane_emplacement.ResumeLayout(False)
        Me.TableLayoutPanel_Filigrane_emplacement.PerformLayout()
        Me.TableLayoutPanel_Renommer.ResumeLayout(False)
        Me.TableLayoutPanel_Renommer.PerformLayout()
        CType(Me.NumericUpDown_NB_digit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Start_Digit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel_Effet.ResumeLayout(False)
        Me.TableLayoutPanel_Effet.PerformLayout()
        Me.TableLayoutPanel_Filtre.ResumeLayout(False)
        Me.TableLayoutPanel_Affichage_traitement.ResumeLayout(False)
        Me.TableLayoutPanel_Affichage_traitement.PerformLayout()
        CType(Me.PictureBox_image_traitement, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel_Selectionner_Images.ResumeLayout(False)
        Me.TableLayoutPanel_Selectionner_Images.PerformLayout()
        Me.TableLayoutPanel_Filigrane_image.ResumeLayout(False)
        CType(Me.PictureBox_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel_lancer_traitement.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.PictureBox_Filtre, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
