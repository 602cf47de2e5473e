' Holds the shared state and helper routines for a batch image-processing window: output and work
' folder paths, the text arrays for the interface, and a color held in three components.
' Language_fr or Language_En must run before any label is read, since the arrays start empty.
' Exec_ImageMagick reads one tb_imagemagick entry, runs its program hidden and to completion,
' records which tool ran in that entry's coul field, and then shows the result file in
' FormPrincipal's preview box. The process helpers count, kill or wait for external programs by
' name, and most of the helpers swallow or display their own errors instead of raising them.
Imports System.Globalization

Module ModulePrincipal
    Public Repertoire_filters As String = Nothing
    Public Repertoire_logo As String = Nothing
    Public Repertoire_des As String = Nothing
    Public Repertoire_out As String = Nothing
    Public Repertoire_gif As String = Nothing
    Public Repertoire_tmp As String = Nothing
    Public Dir_Appl As String
    Public exedir As String
    ''' <summary>
    ''' Magick_Gravity and Lang_Gravity are parallel by index: Lang_Gravity(i) is the label shown
    ''' for the value Magick_Gravity(i). Both language routines assign the same Magick_Gravity
    ''' values, so only the labels change with the language.
    ''' </summary>
    Public Magick_Gravity(9) As String
    Public Lang_Gravity(9) As String
    Public Lang_Effect(10) As String
    Public Lang_Watermark_Text_Mode(6) As String
    ''' <summary>
    ''' Sized for indices 0 to 63. Each language routine fills every one of those slots, so
    ''' switching language leaves no text from the previous language.
    ''' </summary>
    Public lang(63) As String
    Public Fich_Anim_Gif As String
    Public Color_RGB As String
    ''' <summary>
    ''' Starts True while b_stop_en_cours starts False. Nothing in this module reads or changes
    ''' either flag.
    ''' </summary>
    Public b_stop As Boolean = True
    Public b_stop_en_cours As Boolean = False

    ''' <summary>
    ''' Bound to the Win32 function of the same name. The public parameterless Sub below shares the
    ''' name, and the call is resolved by its argument count.
    ''' </summary>
    Private Declare Auto Function SetProcessWorkingSetSize Lib "kernel32.dll" _
                                 (procHandle As IntPtr,
                                  min As Integer,
                                  max As Integer) As Boolean

    Public Color_R As Byte = 240
    Public Color_G As Byte = 240
    Public Color_B As Byte = 240

    ''' <summary>
    ''' Overwrites lang(0..63), Lang_Gravity(0..9), Lang_Effect(0..10) and
    ''' Lang_Watermark_Text_Mode(0..6). Any code that indexes these arrays depends on the positions
    ''' staying the same in both language routines.
    ''' </summary>
    Sub Language_fr()
        lang(0) = "Convertir"
        lang(1) = "Redimensionner"
        lang(2) = "Renommer"
        lang(3) = "Image Animé (ms)"
        lang(4) = "Commencer à"
        lang(5) = "Nombre de chiffres"
        lang(6) = "Filigrane"
        lang(7) = "Taille (10 à 100% de l'image)"
        lang(8) = "Emplacement"
        lang(9) = "Affichage traitement de l'image"
        lang(10) = "Sélectionner ou déposer des images"
        lang(11) = "Ouvrir dossier destination"
        lang(12) = "Fichier"
        lang(13) = "Quitter"
        lang(14) = "A propos..."
        lang(15) = "Langue"
        lang(16) = "Français"
        lang(17) = "Anglais"
        lang(18) = "img_"
        lang(19) = "Aucune action a réaliser !!!"
        lang(20) = "Prêt"
        lang(21) = "Traitement en cours"
        lang(22) = "Centrer"
        lang(23) = "Etirer"
        lang(24) = "A propos"
        lang(25) = "Outil de traitement par lot des images afin de les renommer, redimentionner, d'ajouter un filigrane et/ou un filtre... Il est aussi possible de créer des images GIF !"
        lang(26) = "Images"
        lang(27) = "Texte"
        lang(28) = "Afficher"
        lang(29) = "Transparence (0 à 90%)"
        lang(30) = "Optimiser"
        lang(31) = "Voulez vous rendre cette couleur transparente ? " & vbCrLf & vbCrLf &
            "[Oui] - Changer la couleur" & vbCrLf &
            "[Non] - Couleur précédente" & vbCrLf &
            "[Annuler] - Aucune couleur"
        lang(32) = "Personnalisé"
        lang(33) = "Actions à réaliser ..."
        lang(34) = "Traitement en cours ..."
        lang(35) = "Redimensionner ( fond écran )"
        lang(36) = "Filtre"
        lang(37) = "Calendrier"
        lang(38) = "Profils"
        lang(39) = "Visualiser le traitement"
        lang(40) = "Nombre d'image(s) : "
        lang(41) = "Effet"
        lang(42) = "Aide"
        lang(43) = "Lancer le traitement"
        lang(44) = "Arrêt du traitement"
        lang(45) = "Voulez-vous réaliser les opérations suivantes ?"
        lang(46) = "Traitement"
        lang(47) = "Mode"
        lang(48) = "Commande"
        lang(49) = "Fichier"
        lang(50) = "Action"
        lang(51) = "Affichage"
        lang(52) = "Minimum"
        lang(53) = "Normal"
        lang(54) = "Maximum"
        lang(55) = "Transparence"
        lang(56) = "Ajouter à l'image"
        lang(57) = "Rotation"
        lang(58) = "Création image"
        lang(59) = "Image"
        lang(60) = "Couper"
        lang(61) = "Copie l'image pour traitement"
        lang(62) = "Supprimer transparence"
        lang(63) = "Voulez-vous garder la transparence pour les images GIF?"

        ' The same values are set in Language_En, because these values do not depend on the
        ' language.
        Magick_Gravity(0) = "All"
        Magick_Gravity(1) = "Northwest"
        Magick_Gravity(2) = "North"
        Magick_Gravity(3) = "Northeast"
        Magick_Gravity(4) = "Center"
        Magick_Gravity(5) = "Southwest"
        Magick_Gravity(6) = "South"
        Magick_Gravity(7) = "Southeast"
        Magick_Gravity(8) = "West"
        Magick_Gravity(9) = "East"

        Lang_Gravity(0) = "Tous"
        Lang_Gravity(1) = "En haut à gauche"
        Lang_Gravity(2) = "En haut, centré"
        Lang_Gravity(3) = "En haut à droite"
        Lang_Gravity(4) = "Centre absolu"
        Lang_Gravity(5) = "En bas à gauche"
        Lang_Gravity(6) = "En bas, centré"
        Lang_Gravity(7) = "En bas à droite"
        Lang_Gravity(8) = "A gauche, centré"
        Lang_Gravity(9) = "A droite, centré"

        Lang_Effect(0) = "Monochrome"
        Lang_Effect(1) = "Noir et blanc"
        Lang_Effect(2) = "Sépia"
        Lang_Effect(3) = "Cadre (1)"
        Lang_Effect(4) = "Cadre (2)"
        Lang_Effect(5) = "Ombre"
        Lang_Effect(6) = "Cartoon"
        Lang_Effect(7) = "Arrondi (1)"
        Lang_Effect(8) = "Arrondi (2)"
        Lang_Effect(9) = "Crayon"
        Lang_Effect(10) = "Polaroid"

        Lang_Watermark_Text_Mode(0) = "Discret"
        Lang_Watermark_Text_Mode(1) = "Transparent"
        Lang_Watermark_Text_Mode(2) = "Blanc"
        Lang_Watermark_Text_Mode(3) = "Rouge"
        Lang_Watermark_Text_Mode(4) = "Blue"
        Lang_Watermark_Text_Mode(5) = "Jaune"
        Lang_Watermark_Text_Mode(6) = "Vert"
    End Sub

    ''' <summary>
    ''' Fills the same slots as Language_fr, slot for slot. lang(18) and Magick_Gravity are
    ''' identical in both routines, so changing the language leaves them as they are.
    ''' </summary>
    Sub Language_En()
        lang(0) = "Convert"
        lang(1) = "Resize"
        lang(2) = "Rename"
        lang(3) = "Animated GIF (ms)"
        lang(4) = "Start digits at"
        lang(5) = "Nb Digits"
        lang(6) = "Watermark"
        lang(7) = "Size (10 to 100% of image)"
        lang(8) = "Location"
        lang(9) = "Display image processing"
        lang(10) = "Select or drop images"
        lang(11) = "Open destination folder"
        lang(12) = "File"
        lang(13) = "Exit"
        lang(14) = "About ..."
        lang(15) = "Language"
        lang(16) = "French"
        lang(17) = "English"
        lang(18) = "img_"
        lang(19) = "No action achieve !"
        lang(20) = "Ready"
        lang(21) = "Processing"
        lang(22) = "Center"
        lang(23) = "Stretch"
        lang(24) = "About"
        lang(25) = "Batch image processing tool to rename, resize, add watermark and / or filter ... It is also possible to create GIF images!"
        lang(26) = "Pictures"
        lang(27) = "Text"
        lang(28) = "Display"
        lang(29) = "Opacity (0 to 90%)"
        lang(30) = "Optimized"
        lang(31) = "Would you make that color transparent ?" & vbCrLf & vbCrLf &
            "[Yes] - Change Color" & vbCrLf &
            "[No] - Colour previous" & vbCrLf &
            "[Cancel] - No Color"
        lang(32) = "Custom"
        lang(33) = "Actions to achieve ..."
        lang(34) = "Processing ..."
        lang(35) = "Resize (wallpaper)"
        lang(36) = "Filter"
        lang(37) = "Calendar"
        lang(38) = "Profils"
        lang(39) = "view the processing"
        lang(40) = "Number of picture(s) : "
        lang(41) = "Effect"
        lang(42) = "Help"
        lang(43) = "Start processing"
        lang(44) = "Stop processing"
        lang(45) = "Do you want to do the following?"
        lang(46) = "Processing"
        lang(47) = "Mode"
        lang(48) = "Order"
        lang(49) = "File"
        lang(50) = "Action"
        lang(51) = "Display"
        lang(52) = "Minimum"
        lang(53) = "Normal"
        lang(54) = "Maximum"
        lang(55) = "Opacity"
        lang(56) = "Add picture"
        lang(57) = "Rotate"
        lang(58) = "Create picture"
        lang(59) = "Picture"
        lang(60) = "Crop"
        lang(61) = "Copy for processing"
        lang(62) = "Del opatity"
        lang(63) = "Do you want to keep transparency for GIF images?"

        Magick_Gravity(0) = "All"
        Magick_Gravity(1) = "Northwest"
        Magick_Gravity(2) = "North"
        Magick_Gravity(3) = "Northeast"
        Magick_Gravity(4) = "Center"
        Magick_Gravity(5) = "Southwest"
        Magick_Gravity(6) = "South"
        Magick_Gravity(7) = "Southeast"
        Magick_Gravity(8) = "West"
        Magick_Gravity(9) = "East"

        Lang_Gravity(0) = "All"
        Lang_Gravity(1) = "Northwest"
        Lang_Gravity(2) = "North"
        Lang_Gravity(3) = "Northeast"
        Lang_Gravity(4) = "Center"
        Lang_Gravity(5) = "Southwest"
        Lang_Gravity(6) = "South"
        Lang_Gravity(7) = "Southeast"
        Lang_Gravity(8) = "West"
        Lang_Gravity(9) = "East"

        Lang_Effect(0) = "Monochrome"
        Lang_Effect(1) = "Black and white"
        Lang_Effect(2) = "Sepia"
        Lang_Effect(3) = "Frame (1)"
        Lang_Effect(4) = "Frame (2)"
        Lang_Effect(5) = "Shadow"
        Lang_Effect(6) = "Cartoon"
        Lang_Effect(7) = "Rounding (1)"
        Lang_Effect(8) = "Rounding (2)"
        Lang_Effect(9) = "Pencil"
        Lang_Effect(10) = "Polaroid"

        Lang_Watermark_Text_Mode(0) = "Discret"
        Lang_Watermark_Text_Mode(1) = "Transparent"
        Lang_Watermark_Text_Mode(2) = "White"
        Lang_Watermark_Text_Mode(3) = "Red"
        Lang_Watermark_Text_Mode(4) = "Blue"
        Lang_Watermark_Text_Mode(5) = "Yellow"
        Lang_Watermark_Text_Mode(6) = "Green"
    End Sub

    ''' <summary>
    ''' Creates the folder together with any missing parent folders. Any error is shown in a message
    ''' box instead of being passed to the caller.
    ''' </summary>
    Sub Creation_repertoire(ByVal ipath As String)
        Try
            ' In Visual Basic, comparing a string to Nothing is also true for "", so both a null
            ' path and an empty path return without doing anything.
            If ipath = Nothing Then Exit Sub
            If IO.Directory.Exists(ipath) Then Exit Sub

            Good_DIR(ipath)
            IO.Directory.CreateDirectory(ipath)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a trailing separator when there is none: "C:\out" becomes "C:\out\" on Windows, while
    ''' "C:\out\" is returned unchanged. Nothing throws.
    ''' </summary>
    Function Good_DIR(ByVal ipath As String) As String
        If Not ipath.EndsWith(IO.Path.DirectorySeparatorChar) Then
            Return (ipath & IO.Path.DirectorySeparatorChar)
        Else
            Return (ipath)
        End If
    End Function

    ''' <summary>
    ''' Matching is done on the lowercased last extension only. "PHOTO.JPG" is accepted, while
    ''' "archive.png.bak" (extension ".bak") and a name with no extension (extension "") return
    ''' False.
    ''' </summary>
    Function Extention_OK(ByVal ipath As String) As Boolean
        Dim ext As String = IO.Path.GetExtension(ipath)
        ext = LCase(ext)
        Select Case ext
            Case ".bmp"
                Return True
            Case ".gif"
                Return True
            Case ".jpe"
                Return True
            Case ".jpg"
                Return True
            Case ".jpeg"
                Return True
            Case ".jfif"
                Return True
            Case ".tif"
                Return True
            Case ".tiff"
                Return True
            Case ".png"
                Return True
            Case ".tga"
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Copies only the .png files at the top level of sourceDir; subfolders are not searched.
    ''' </summary>
    Sub Copie_fichiers(ByVal sourceDir As String, ByVal backupDir As String)
        Dim fileEntries As String() = IO.Directory.GetFiles(sourceDir, "*.png")

        ' Copy the files and overwrite destination files if they already exist.
        For Each fichier As String In fileEntries
            ' Use static Path methods to extract only the file name from the path.
            Dim fileName As String = System.IO.Path.GetFileName(fichier)
            If IO.File.Exists(IO.Path.Combine(backupDir & fileName)) Then Continue For
            System.IO.File.Copy(System.IO.Path.Combine(sourceDir, fileName), System.IO.Path.Combine(backupDir, fileName), True)
        Next fichier
    End Sub

    ''' <summary>
    ''' Runs synchronously on the calling thread, so the form does not respond until the external
    ''' program exits. Timer1 is turned off first and is turned back on only on the success path.
    ''' The missing-image, missing-program and exception paths leave it off.
    ''' </summary>
    Sub Exec_ImageMagick(ByVal id As Integer)
        Try
            FormPrincipal.Timer1.Enabled = False
            ' Both checks must pass before anything runs. A missing source file or an empty
            ' program path only shows a message, and coul keeps its value.
            If IO.File.Exists(tb_imagemagick(id).source_image) Then
                If tb_imagemagick(id).prog <> Nothing Then

                    Dim newProcess As New Process
                    newProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                    newProcess.StartInfo.FileName = tb_imagemagick(id).prog
                    newProcess.StartInfo.Arguments = tb_imagemagick(id).arguments
                    newProcess.Start()
                    ' Waiting for the program to exit ensures dest_image is complete before the
                    ' code below tests for it and loads it.
                    newProcess.WaitForExit()
                    newProcess.Close()

                    ' Only the file name without folder or extension is compared. For example,
                    ' "C:\tools\mogrify.exe" gives "mogrify" and sets coul to 3. Any other program
                    ' name leaves coul unchanged.
                    Select Case IO.Path.GetFileNameWithoutExtension(tb_imagemagick(id).prog)
                        Case "convert"
                            tb_imagemagick(id).coul = 2
                        Case "mogrify"
                            tb_imagemagick(id).coul = 3
                        Case "composite"
                            tb_imagemagick(id).coul = 4
                    End Select

                    ' If the program produced no output file, the preview keeps its previous
                    ' image, but Timer1 is still turned back on.
                    If IO.File.Exists(tb_imagemagick(id).dest_image) Then
                        FormPrincipal.PictureBox_image_traitement.BackgroundImage = Nothing
                        Dim largeur As Integer = FormPrincipal.PictureBox_image_traitement.Width
                        Dim hauteur As Integer = FormPrincipal.PictureBox_image_traitement.Height
                        ' The file is read into memory, so it is not locked; that stream stays open
                        ' as long as the image lives, as GDI+ needs. The previous preview is released.
                        Dim stream As New IO.MemoryStream(IO.File.ReadAllBytes(tb_imagemagick(id).dest_image))
                        ' The old image is kept in a local variable so it can be disposed only
                        ' after the new image has replaced it in the box.
                        Dim ancienne As Image = FormPrincipal.PictureBox_image_traitement.Image
                        FormPrincipal.PictureBox_image_traitement.Image = Image.FromStream(stream)
                        If ancienne IsNot Nothing Then ancienne.Dispose()
                        ' Centering applies only when the box is larger than the image in both
                        ' directions. Example: a 400x300 box with a 200x150 image is centered.
                        ' With an 800x150 image the width test fails, so Zoom scales the image
                        ' down to fit.
                        If largeur > FormPrincipal.PictureBox_image_traitement.Image.Width And
                           hauteur > FormPrincipal.PictureBox_image_traitement.Image.Height Then
                            FormPrincipal.PictureBox_image_traitement.SizeMode = PictureBoxSizeMode.CenterImage
                        Else
                            FormPrincipal.PictureBox_image_traitement.SizeMode = PictureBoxSizeMode.Zoom
                        End If
                    End If
                    FormPrincipal.Timer1.Enabled = True
                Else
                    MsgBox("Error : " & tb_imagemagick(id).prog)
                End If
            Else
                MsgBox("Missing Image ! " & tb_imagemagick(id).source_image)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Passing -1 for both the minimum and the maximum asks Windows to trim the process working
    ''' set. Any failure is ignored silently.
    ''' </summary>
    Public Sub SetProcessWorkingSetSize()
        Try
            Dim proc As Process = Process.GetCurrentProcess()
            Call SetProcessWorkingSetSize(proc.Handle, -1, -1)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Repeats until no process with this name is found: each pass kills every match, pumps
    ''' messages so the form stays responsive and waits 100 ms. It gives up after 50 passes (5 s)
    ''' when a process cannot be killed, and On Error Resume Next ignores every error.
    ''' </summary>
    Public Sub Attendre_fin_processus(ByVal Nom_Processus As String)
        On Error Resume Next
        Dim Liste_processus() As Process
        Dim cpt As Integer
        Liste_processus = Process.GetProcessesByName(Nom_Processus)
        ' cpt starts at 0 by default. Because the list is refreshed before each kill, the
        ' condition tests the count taken before that pass's kill. When a process is killed on the
        ' first pass, a second pass still runs, finds nothing and ends the loop, so the wait is at
        ' least about 200 ms.
        Do While Liste_processus.Length > 0 And cpt < 50
            Liste_processus = Process.GetProcessesByName(Nom_Processus)
            Tuer_processus(Nom_Processus)
            System.Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(100)
            cpt += 1
        Loop
    End Sub

    ''' <summary>
    ''' Every error is ignored. An exception from one Kill also leaves the loop, so any matching
    ''' processes later in the list stay alive for that call.
    ''' </summary>
    Public Sub Tuer_processus(ByVal name As String)
        Try
            Dim Liste_processus() As Process
            Liste_processus = Process.GetProcessesByName(name)
            Dim tueur As Process
            For Each tueur In Liste_processus
                tueur.Kill()
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns the number of running processes whose name matches, without extension. If the lookup
    ''' fails, it returns 0, which cannot be told apart from "none running".
    ''' </summary>
    Public Function Nb_processus(ByVal Nom_Processus As String) As Integer
        Try
            Dim Liste_processus() As Process
            Liste_processus = Process.GetProcessesByName(Nom_Processus)
            Return Liste_processus.Length
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Uses the UI culture the operating system was installed with, not the current user's culture.
    ''' The result is a tag such as "fr-FR" or "en-US".
    ''' </summary>
    Public Function GetOSLanguage() As String
        Return CultureInfo.InstalledUICulture.IetfLanguageTag
    End Function

    ''' <summary>
    ''' Starts the address through the system's file and protocol associations, not as a program
    ''' path. Close only releases this object's handle: it does not wait for or stop what was
    ''' opened. A failure is shown in a message box.
    ''' </summary>
    Sub Acces_WEB(ByVal adresse As String)
        Try
            Dim newProcess As New Process
            newProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            newProcess.StartInfo.FileName = adresse
            newProcess.Start()
            newProcess.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Module
