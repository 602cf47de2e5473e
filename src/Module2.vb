' Global state for the program: folder paths, the platform separator, the UI string tables, the
' user's processing options with their defaults, and the queue of external commands that
' exec_ImageMagick runs. Charger_Configuration_Utilisateur reads the options from an XML file
' through XMLFile, choosing the language first so the string tables are filled before anything
' else. Sauvegarder_Configuration_Utilisateur writes every option back under the same element
' names. When no config file exists yet, saving picks French or English from the OS UI culture.
' The field initializers act as defaults until a load replaces them.
Imports System.IO

Module Module2

    Public exedir As String
    Public Dir_Appl, Dir_Data, Dir_Temp As String
    ''' <summary>
    ''' The separator of the running platform (a backslash on Windows); Good_DIR maps both slash
    ''' kinds to it.
    ''' </summary>
    Public car_sep As Char = System.IO.Path.DirectorySeparatorChar

    Public Repertoire_des As String = Nothing
    Public Repertoire_out As String = Nothing
    Public Repertoire_gif As String = Nothing
    Public Folder_ALLUser As String

    Public Fich_config As String = "IM-Config.xml"

    Public choix_lang As String
    ''' <summary>
    ''' In VB the array bound is the upper index, so Lang_Gravity(9) has 10 slots (0..9) and
    ''' Lang_Effect(8) has 9.
    ''' </summary>
    Public Lang_Gravity(9) As String, Lang_Effect(8) As String
    ''' <summary>
    ''' 43 slots, indexes 0..42, matching what language_fr and Language_En fill.
    ''' </summary>
    Public lang(42) As String

    Public Fich_Anim_Gif As String

    Public Color_R As Byte = 240, Color_G As Byte = 240, Color_B As Byte = 240
    Public Color_RGB As String
    Public b_stop As Boolean = True, b_stop_en_cours As Boolean = False
    Public bb_imagemagick As Boolean = True
    Public b_convertir As Boolean = True, b_redimentionner As Boolean = True, b_filigrane As Boolean = True, b_filigrane45 As Boolean = False,
        b_wallpaper As Boolean = False, b_renommer As Boolean = False, b_animGIF As Boolean = False, b_change_color As Boolean = False,
        b_proportions As Boolean = True, b_preview As Boolean = True, b_effect As Boolean = True
    ''' <summary>
    ''' Defaults that a loaded config replaces. The default 2 for cmb_convertir is also the value
    ''' restored when a loaded value is negative.
    ''' </summary>
    Public cmb_convertir As Integer = 2, cmb_filigrane As Integer = 7, cmb_wallpaper As Integer = 0, cmb_effect As Integer = 5
    Public val_redimentionner As Integer = 560, Img_digit_start As Integer = 1, Img_digit_NB As Integer = 3, Temps_AnimGIF As Integer = 150,
        Transparence_filigrane As Integer = 4, Filigrane_Size As Integer = 4

    Public img_Logo As String, img_Logo_45 As String

    Public Magick_Gravity(9) As String

    Public Img_Name As String = "Img_"
    Public Profil As Integer = 6

    '***********************************************************
    '*  Structure offerte pour l'utilisation de ImageMagick
    '*
    '***********************************************************
    Public Structure commande

        ''' <summary>
        ''' One queued external command: a program path and its full argument line, which
        ''' exec_ImageMagick passes unchanged to Process.StartInfo.
        ''' </summary>
        Public prog As String
        Public arguments As String

    End Structure

    ''' <summary>
    ''' Queue of commands used from index 1 with slot 0 unused, so after each removal the array's
    ''' upper bound equals nb_imagemagick.
    ''' </summary>
    Public tb_imagemagick() As commande
    ''' <summary>
    ''' Number of queued commands, which is also the index of the last one.
    ''' </summary>
    Public nb_imagemagick As Integer
    Public nb_imagemagick_max As Integer
    '***********************************************************
    '* Accès à la WebZone
    '* 
    '* 
    '***********************************************************
    Public Sub Acces_WEB(ByVal adresse As String)

        Try

            ' Starts whatever FileName names. Close only frees this Process object; the started
            ' program keeps running.
            Dim process As New Process()
            process.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            process.StartInfo.FileName = adresse

            process.Start()
            process.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    '***********************************************************
    '* Paramètres utilisateurs fichier de config XML
    '* 
    '* 
    '***********************************************************
    Public Sub Charger_Configuration_Utilisateur(ByVal fich As String)
        ' Any statement that raises an error is skipped, so a setting that cannot be read or
        ' converted keeps its current value, either its default or the value from an earlier load.
        On Error Resume Next
        Dim xml_file As XMLFile = New XMLFile()

        ' A missing file only triggers opening the site. The reads below still run, and any that
        ' raise errors are skipped as described above.
        If File.Exists(fich) = False Then
            Acces_WEB("http://www.picturesoft.example")
        End If

        xml_file.OpenFile(fich)

        choix_lang = xml_file.GetElementValue("xml/config", "Lang", 0)

        ' Only "fr" selects French; any other value, including an empty one, falls back to
        ' English.
        Select Case choix_lang

            Case "fr"
                language_fr()

            Case Else
                Language_En()
        End Select

        ' These element names must match the ones written by
        ' Sauvegarder_Configuration_Utilisateur.
        Profil = xml_file.GetElementValue("xml/config", "Profil", 0)

        b_convertir = xml_file.GetElementValue("xml/config", "b_convertir", 0)
        b_redimentionner = xml_file.GetElementValue("xml/config", "b_redimentionner", 0)
        b_filigrane = xml_file.GetElementValue("xml/config", "b_filigrane", 0)
        b_wallpaper = xml_file.GetElementValue("xml/config", "b_wallpaper", 0)
        b_renommer = xml_file.GetElementValue("xml/config", "b_renommer", 0)
        b_animGIF = xml_file.GetElementValue("xml/config", "b_animGIF", 0)
        b_change_color = xml_file.GetElementValue("xml/config", "b_change_color", 0)
        b_proportions = xml_file.GetElementValue("xml/config", "b_proportions", 0)
        b_preview = xml_file.GetElementValue("xml/config", "b_preview", 0)
        b_effect = xml_file.GetElementValue("xml/config", "b_effect", 0)

        cmb_convertir = xml_file.GetElementValue("xml/config", "cmb_convertir", 0)

        ' cmb_convertir is the only setting range-checked on load: a negative value such as -1 is
        ' reset to 2.
        If cmb_convertir < 0 Then
            cmb_convertir = 2
        End If

        cmb_filigrane = xml_file.GetElementValue("xml/config", "cmb_filigrane", 0)
        cmb_wallpaper = xml_file.GetElementValue("xml/config", "cmb_wallpaper", 0)
        cmb_effect = xml_file.GetElementValue("xml/config", "cmb_effect", 0)

        val_redimentionner = xml_file.GetElementValue("xml/config", "val_redimentionner", 0)
        Filigrane_Size = xml_file.GetElementValue("xml/config", "Filigrane_Size", 0)
        Img_digit_start = xml_file.GetElementValue("xml/config", "Img_digit_start", 0)
        Img_digit_NB = xml_file.GetElementValue("xml/config", "Img_digit_NB", 0)
        Temps_AnimGIF = xml_file.GetElementValue("xml/config", "Temps_AnimGIF", 0)
        Transparence_filigrane = xml_file.GetElementValue("xml/config", "Transparence_filigrane", 0)

        img_Logo = xml_file.GetElementValue("xml/config", "img_Logo", 0)
        img_Logo_45 = xml_file.GetElementValue("xml/config", "img_Logo_45", 0)

        Img_Name = xml_file.GetElementValue("xml/config", "Img_Name", 0)

        xml_file.CloseFile()
        xml_file = Nothing

    End Sub
    '***********************************************************
    '* Sauvegarde Paramètres utilisateurs XML
    '* 
    '********************************************************
    Public Sub Sauvegarder_Configuration_Utilisateur(ByVal fich As String)

        ' Rebuilds the whole file from the current globals on every save. Any error is shown in a
        ' message box and the file is left as it was.
        Try

            Dim xml_file As XMLFile = New XMLFile()

            If File.Exists(fich) = False Then
                ' Runs only when no config exists yet. The primary subtag of the IETF tag decides:
                ' "fr-CA" splits to "fr" and selects the French tables, while "en-US" or "de-DE"
                ' select English.
                If (Split(GetOSLanguage(), "-")(0) = "fr") Then
                    choix_lang = "fr"
                    language_fr()
                Else
                    choix_lang = "en"
                    Language_En()
                End If
            End If

            ' create root element
            xml_file.CreateRoot("xml")
            xml_file.CreateAttribute("xml", "fr", "Watermark Magick", 0)

            xml_file.CreateElement("xml", "Auteur", "Paul Martin", 0)
            xml_file.CreateElement("xml", "Site", "http://www.picturesoft.example", 0)

            xml_file.CreateElement("xml", "about", Nothing, 0)
            Dim st As String = My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString
            xml_file.CreateElement("xml/about", "Version", st, 0)
            ' Stores only the time of day. TimeSpan text such as "14:05:09.1234567" is cut to its
            ' first 8 characters, giving "14:05:09".
            xml_file.CreateElement("xml/about", "Date", DateTime.Now.TimeOfDay.ToString.Substring(0, 8), 0)

            xml_file.CreateElement("xml", "config", Nothing, 0)
            ' Booleans and integers go straight to CreateElement, and
            ' Charger_Configuration_Utilisateur reads them back under the same names.
            xml_file.CreateElement("xml/config", "Lang", choix_lang, 0)
            xml_file.CreateElement("xml/config", "Profil", Profil, 0)

            xml_file.CreateElement("xml/config", "b_convertir", b_convertir, 0)
            xml_file.CreateElement("xml/config", "b_redimentionner", b_redimentionner, 0)
            xml_file.CreateElement("xml/config", "b_filigrane", b_filigrane, 0)
            xml_file.CreateElement("xml/config", "b_wallpaper", b_wallpaper, 0)
            xml_file.CreateElement("xml/config", "b_renommer", b_renommer, 0)
            xml_file.CreateElement("xml/config", "b_animGIF", b_animGIF, 0)
            xml_file.CreateElement("xml/config", "b_change_color", b_change_color, 0)
            xml_file.CreateElement("xml/config", "b_proportions", b_proportions, 0)
            xml_file.CreateElement("xml/config", "b_preview", b_preview, 0)
            xml_file.CreateElement("xml/config", "b_effect", b_effect, 0)

            xml_file.CreateElement("xml/config", "cmb_convertir", cmb_convertir, 0)
            xml_file.CreateElement("xml/config", "cmb_filigrane", cmb_filigrane, 0)
            xml_file.CreateElement("xml/config", "cmb_wallpaper", cmb_wallpaper, 0)
            xml_file.CreateElement("xml/config", "cmb_effect", cmb_effect, 0)

            xml_file.CreateElement("xml/config", "val_redimentionner", val_redimentionner, 0)
            xml_file.CreateElement("xml/config", "Filigrane_Size", Filigrane_Size, 0)
            xml_file.CreateElement("xml/config", "Img_digit_start", Img_digit_start, 0)
            xml_file.CreateElement("xml/config", "Img_digit_NB", Img_digit_NB, 0)
            xml_file.CreateElement("xml/config", "Temps_AnimGIF", Temps_AnimGIF, 0)
            xml_file.CreateElement("xml/config", "Transparence_filigrane", Transparence_filigrane, 0)

            xml_file.CreateElement("xml/config", "img_Logo", img_Logo, 0)
            ' An empty or Nothing img_Logo_45 is saved as a copy of img_Logo, so the next load
            ' reads the plain logo path for both.
            If img_Logo_45 = Nothing Then
                xml_file.CreateElement("xml/config", "img_Logo_45", img_Logo, 0)
            Else
                xml_file.CreateElement("xml/config", "img_Logo_45", img_Logo_45, 0)
            End If


            xml_file.CreateElement("xml/config", "Img_Name", Img_Name, 0)

            xml_file.SaveFile(fich)

            xml_file.CloseFile()
            xml_file = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Uses the UI culture the OS was installed with, not the culture of the current user or
    ''' thread. The tag has a form such as "fr-FR".
    ''' </summary>
    Private Function GetOSLanguage() As String

        Return System.Globalization.CultureInfo.InstalledUICulture.IetfLanguageTag
    End Function

End Module
