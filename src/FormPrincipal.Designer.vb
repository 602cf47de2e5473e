<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPrincipal
    Inherits System.Windows.Forms.Form

    Dim Ipath() As String 'Path of files (images) to mixer
    Dim Nb_ipath As Integer 'Number of files selected
    Dim Img_dest() As String 'Path of files destination (dossier)
    Dim Nb_Img_dest As Integer 'Number of files destination created

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents OFD As OpenFileDialog
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripProgressBar_ImageMixer As ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel_nb As ToolStripStatusLabel
    Friend WithEvents Timer1 As Timer
    Friend WithEvents ColorDialog As ColorDialog
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FichierToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Menu_Fichier_Images As ToolStripMenuItem
    Friend WithEvents Menu_Fichier_Filigrane As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents Menu_Fichier_Quitter As ToolStripMenuItem
    Friend WithEvents Menu_profils As ToolStripMenuItem
    Friend WithEvents Menu_Profils_Filigrane As ToolStripMenuItem
    Friend WithEvents Menu_Profils_Filtre As ToolStripMenuItem
    Friend WithEvents Menu_Profils_Cartoon As ToolStripMenuItem
    Friend WithEvents Menu_options As ToolStripMenuItem
    Friend WithEvents Menu_options_langues As ToolStripMenuItem
    Friend WithEvents Menu_Options_Langues_Francais As ToolStripMenuItem
    Friend WithEvents Menu_Options_Langues_Anglais As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents Menu_Aide_Aide As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
    Friend WithEvents Menu_Aide_Apropos As ToolStripMenuItem
    Friend WithEvents Label_Nb_Fich As Label
    Friend WithEvents ComboBox_Effect As ComboBox
    Friend WithEvents CheckBox_Effect As CheckBox
    Friend WithEvents NumericUpDown_Redim As NumericUpDown
    Friend WithEvents Delay_AnimGIF As NumericUpDown
    Friend WithEvents CheckBox_AnimGIF As CheckBox
    Friend WithEvents Button_Select As Button
    Friend WithEvents ComboBox_Convertir As ComboBox
    Friend WithEvents CheckBox_Convert As CheckBox
    Friend WithEvents Label_Renommer_NB_digit As Label
    Friend WithEvents CheckBox_Redim As CheckBox
    Friend WithEvents Label_Renommer_Start As Label
    Friend WithEvents TextBox_Renommer As TextBox
    Friend WithEvents NumericUpDown_Start_Digit As NumericUpDown
    Friend WithEvents CheckBox_Renommer As CheckBox
    Friend WithEvents NumericUpDown_NB_digit As NumericUpDown
    Friend WithEvents Label_Opacity As Label
    Friend WithEvents ComboBox_Filigrane As ComboBox
    Friend WithEvents Label_Filigrane_Emplacement As Label
    Friend WithEvents Label_Filigrane_Size As Label
    Friend WithEvents TB_Taille As TrackBar
    Friend WithEvents TB_Opacity As TrackBar
    Friend WithEvents ToolStripMenuItem4 As ToolStripSeparator
    Friend WithEvents Menu_Profils_Personnalise As ToolStripMenuItem
    Friend WithEvents FBD As FolderBrowserDialog
    Friend WithEvents TableLayoutPanel_Form As TableLayoutPanel
    Friend WithEvents TableLayoutPanel_Principal As TableLayoutPanel
    Friend WithEvents TableLayoutPanel_Mixer As TableLayoutPanel
    Friend WithEvents TableLayoutPanel_Convertir As TableLayoutPanel
    Friend WithEvents TableLayoutPanel_Redimentionner As TableLayoutPanel
    Friend WithEvents TableLayoutPanel_Renommer As TableLayoutPanel
    Friend WithEvents TableLayoutPanel_Effet As TableLayoutPanel
    Friend WithEvents TableLayoutPanel_GIF As TableLayoutPanel
    Friend WithEvents TableLayoutPanel_Filigrane As TableLayoutPanel
    Friend WithEvents TableLayoutPanel_Filigrane_emplacement As TableLayoutPanel
    Friend WithEvents PictureBox_image_traitement As PictureBox
    Friend WithEvents TableLayoutPanel_Filtre As TableLayoutPanel
    Friend WithEvents Label_image_traitement As Label
    Friend WithEvents PictureBox_Logo As PictureBox
    Friend WithEvents TableLayoutPanel_Selectionner_Images As TableLayoutPanel
    Friend WithEvents TableLayoutPanel_Filigrane_image As TableLayoutPanel
    Friend WithEvents TableLayoutPanel_Filigrane45 As TableLayoutPanel
    Friend WithEvents CheckBox_Filigrane As CheckBox
    Friend WithEvents Btn_filigrane As Button
    Friend WithEvents CheckBox_45 As CheckBox
    Friend WithEvents ImageList_traitement As ImageList
    Friend WithEvents TableLayoutPanel_Affichage_traitement As TableLayoutPanel
    Friend WithEvents CheckBox_Filtre As CheckBox
    Friend WithEvents Btn_filtre As Button
    Friend WithEvents Button_Mixer As Button
    Friend WithEvents Button_Out As Button
    Friend WithEvents ListView_Traitement As ListView
    Friend WithEvents TableLayoutPanel_lancer_traitement As TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents PictureBox_Filtre As PictureBox
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel_filtre_dossier As TableLayoutPanel
    Friend WithEvents Label_Filtre As Label
    Friend WithEvents TB_Filtre As TrackBar
    Friend WithEvents Menu_options_affichage As ToolStripMenuItem
    Friend WithEvents Menu_options_minimum As ToolStripMenuItem
    Friend WithEvents Menu_options_normal As ToolStripMenuItem
    Friend WithEvents Menu_options_maximum As ToolStripMenuItem
    Friend WithEvents Menu_Fichier_Filtre As ToolStripMenuItem
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents Menu_don As ToolStripMenuItem

    Friend WithEvents Menu_options_filigrane_texte As ToolStripMenuItem
End Class
