' Helpers shared across the program: directory creation, cleanup and path normalization, an
' image-extension filter, a one-at-a-time runner for the external commands queued in
' tb_imagemagick and nb_imagemagick, working-set trimming and waiting for or killing processes by
' name, and two routines that fill the shared UI string tables in French or English. The path
' helpers take their separator from car_sep. exec_ImageMagick removes the head of the queue after
' each run, so repeated calls drain it in order. The language routines must run before any code
' reads lang, Lang_Gravity, Lang_Effect or Magick_Gravity.
Imports System.IO
Imports System.Runtime.InteropServices

Module Module1

    ''' <summary>
    ''' Création du répertoire de destination
    ''' </summary>
    Public Sub Creation_repertoire(ByVal ipath As String)

        Try
            ' Comparing a String with Nothing in VB treats Nothing as an empty string, so a null
            ' path and an empty path both skip directory creation.
            If ipath <> Nothing Then
                If Directory.Exists(ipath) = False Then
                    Good_DIR(ipath)
                    ' CreateDirectory also creates any missing parent folders. For example,
                    ' D:\out\a\b is built in one call when only D:\out exists.
                    Directory.CreateDirectory(ipath)
                End If
            End If
        Catch ex As Exception
            ' Failures such as an invalid path or denied access are shown to the user and do not
            ' reach the caller.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Rewrites a folder path so that it uses car_sep as its separator and ends with one. On
    ''' Windows, "C:/img/out" becomes "C:\img\out\" and "C:\img\" is returned unchanged. ipath is
    ''' ByVal, so the caller's variable keeps its original text and only the return value carries
    ''' the result.
    ''' </summary>
    Public Function Good_DIR(ByVal ipath As String) As String

        ' Both slash kinds are mapped to car_sep, so mixed input works on either platform;
        ' whichever Replace matches car_sep changes nothing.
        ipath = Replace(ipath, "/", car_sep)
        ipath = Replace(ipath, "\", car_sep)

        If ipath.EndsWith(car_sep) = False Then
            Good_DIR = ipath & car_sep
        Else
            Good_DIR = ipath
        End If

    End Function

    ''' <summary>
    ''' Deletes the files in ipath that match ext, taken as a GetFiles search pattern such as
    ''' "*.png", and leaves subfolders alone. A missing folder does nothing. Any exception ends the
    ''' loop with no message, and the remaining files stay in place.
    ''' </summary>
    Public Sub Effacer_repertoire(ByVal ipath As String, ByVal ext As String)

        Dim ss As String
        Dim opt As SearchOption = SearchOption.TopDirectoryOnly

        Try
            If Directory.Exists(ipath) = True Then
                For Each ss In Directory.GetFiles(ipath, ext, opt)
                    ' Checked again because a file listed by GetFiles may already be gone by the
                    ' time the loop reaches it.
                    If File.Exists(ss) Then
                        File.Delete(ss)
                    End If
                Next
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Tests, ignoring case, whether the name ends in one of the listed image extensions.
    ''' GetExtension keeps the leading dot, so "Photo.JPG" gives ".JPG", which LCase turns into
    ''' ".jpg", and the result is True. A name without an extension falls to Case Else and gives
    ''' False.
    ''' </summary>
    Public Function Extention_OK(ByVal ipath As String) As Boolean
        Dim ext As String = Path.GetExtension(ipath)

        ext = LCase(ext)

        Select Case ext
            Case ".bmp", ".gif", ".jpe", ".jpg", ".jpeg", ".jfif", ".tif", ".tiff", ".png", ".tga"
                Extention_OK = True

            Case Else
                Extention_OK = False
        End Select

    End Function

    ''' <summary>
    ''' Runs one queued command per call and blocks until it exits, so queued commands always run
    ''' one after another. The queue is 1-based and slot 0 is never used; an entry without a
    ''' program is reported and dropped like a run one.
    ''' </summary>
    Public Sub exec_ImageMagick()

        Try
            If (nb_imagemagick > 0) Then

                ' The same Nothing/empty rule applies here: an empty prog counts as missing.
                If tb_imagemagick(1).prog <> Nothing Then
                    Dim cp As New Process

                    ' The window is hidden. WaitForExit then blocks the calling thread until the
                    ' program ends, which keeps the commands strictly sequential.
                    cp.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                    cp.StartInfo.FileName = tb_imagemagick(1).prog
                    cp.StartInfo.Arguments = tb_imagemagick(1).arguments

                    cp.Start()
                    cp.WaitForExit()
                    cp.Close()

                    ' The command line is appended to the debug box only after the program has
                    ' exited.
                    Form4.txt_debug.Text &= vbCrLf & tb_imagemagick(1).prog & " " & tb_imagemagick(1).arguments

                Else
                    MsgBox("Error : " & tb_imagemagick(1).prog)
                End If

                ' Shifts the entries down one place to drop slot 1. With nb_imagemagick = 3, slot
                ' 1 takes slot 2, slot 2 takes slot 3, the count becomes 2 and ReDim trims the
                ' array to indexes 0..2. If Start or WaitForExit throws, control jumps to the
                ' Catch before this shift, so that entry stays at the head and runs again on the
                ' next call.
                For i As Integer = 1 To nb_imagemagick - 1
                    tb_imagemagick(i) = tb_imagemagick(i + 1)
                Next

                nb_imagemagick -= 1

                ReDim Preserve tb_imagemagick(nb_imagemagick)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    '*************************************************************************************************
    '*  Libération de la mémoire de l'ordinateur
    '*************************************************************************************************
    Sub SetProcessWorkingSetSize()

        Try
            ' This call resolves by its three arguments to the kernel32 declaration below, not to
            ' this parameterless Sub. Passing -1 for both sizes asks Windows to trim the process
            ' working set. Errors are ignored.
            SetProcessWorkingSetSize(Process.GetCurrentProcess().Handle, -1, -1)

        Catch ex As Exception

        End Try
    End Sub

    Private Declare Auto Function SetProcessWorkingSetSize Lib "kernel32.dll" (ByVal procHandle As IntPtr, ByVal min As Int32, ByVal max As Int32) As Boolean
    '*************************************************************************************************
    '*  Attend la fin du processus
    '*************************************************************************************************
    Public Sub Attendre_fin_processus(ByVal Nom_Processus As String)
        ' With On Error Resume Next, a failing statement is skipped and execution continues with
        ' the next one.
        On Error Resume Next
        Dim tprocess() As Process
        Dim cpt As Integer

        tprocess = Process.GetProcessesByName(Nom_Processus)
        If tprocess.Length > 0 Then
            ' Au plus 50 passages de 100 ms : un processus qui ne peut être tué n'arrête pas tout
            Do While tprocess.Length > 0 And cpt < 50
                ' The loop condition tests the list fetched on the previous pass. After the kill
                ' succeeds, one more pass fetches an empty list and the loop then exits, so a wait
                ' that starts with running processes lasts at least two passes, about 200 ms.
                tprocess = Process.GetProcessesByName(Nom_Processus)
                Call Tuer_processus(Nom_Processus)
                ' Lets pending window messages be processed during each pass of the wait.
                Application.DoEvents()
                Threading.Thread.Sleep(100)
                cpt += 1
            Loop
        End If
    End Sub
    '*************************************************************************************************
    '*  Tue les processus
    '*************************************************************************************************
    Public Sub Tuer_processus(ByVal Nom_Processus As String)
        ' Errors are skipped one statement at a time, so a process that refuses Kill or has
        ' already exited does not stop the others from being killed.
        On Error Resume Next
        Dim tprocess() As Process, i As Integer

        tprocess = Process.GetProcessesByName(Nom_Processus)
        With tprocess
            For i = 0 To tprocess.Length - 1
                ' Kill asks for termination and returns without waiting for the process to end;
                ' Attendre_fin_processus polls for that end.
                tprocess(i).Kill()
                Application.DoEvents()
            Next
        End With
    End Sub
    '*************************************************************************************************
    '*  Nombre de Processus
    '*************************************************************************************************
    Public Function nb_processus(ByVal Nom_Processus As String) As Integer

        Try
            Return Process.GetProcessesByName(Nom_Processus).Length
        Catch ex As Exception
            ' A failed lookup returns 0, the same result as when no process has that name.
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Fills the shared tables in French. Text is looked up by index, so each lang slot from 0 to
    ''' 42 must mean the same thing in this routine and in Language_En.
    ''' </summary>
    Public Sub language_fr()
        lang(0) = "Convertir"
        lang(1) = "Redimensionner"
        lang(2) = "Renommer"
        lang(3) = "Image Animé (GIF)"
        lang(4) = "Commencer à"
        lang(5) = "Nombre de chiffres"
        lang(6) = "Filigrane"
        lang(7) = "Taille (10 à 100% de l'image)"
        lang(8) = "Emplacement"
        lang(9) = "Fond d'écran"
        lang(10) = "Sélectionner ou déposer des images ici ..."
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
        lang(25) = "Outil de traitement par lot des images afin de les renommer, de les redimentionner, d'ajouter un filigrane, et tout ça en une seule opération."
        lang(26) = "Ouvrir..."
        lang(27) = "Filigrane..."
        lang(28) = "Afficher"
        lang(29) = "Transparence (0 à 90%)"
        lang(30) = "Optimiser"
        ' Built with vbCrLf so the prompt spans several lines; the English version keeps the same
        ' three-choice layout in the same order.
        lang(31) = "Voulez vous rendre cette couleur transparente ? " & vbCrLf & vbCrLf & "[Oui] - Changer la couleur" & vbCrLf & "[Non] - Couleur précédente" & vbCrLf & "[Annuler] - Aucune couleur"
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

        ' Magick_Gravity and Lang_Gravity are parallel arrays. Lang_Gravity(i) is the displayed
        ' label for Magick_Gravity(i); for example, index 1 pairs "Northwest" with "En haut à
        ' gauche". Magick_Gravity gets identical values in both languages.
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

        ' Effect labels use indexes 0..7, in the same order in both languages.
        Lang_Effect(0) = "Monochrome"
        Lang_Effect(1) = "Noir et blanc"
        Lang_Effect(2) = "Sépia"
        Lang_Effect(3) = "Cadre (1)"
        Lang_Effect(4) = "Cadre (2)"
        Lang_Effect(5) = "Ombre"
        Lang_Effect(6) = "Cartoon"
        Lang_Effect(7) = "Arrondi"

    End Sub

    ''' <summary>
    ''' English counterpart of language_fr that writes the same indexes. Here Lang_Gravity simply
    ''' repeats the Magick_Gravity values.
    ''' </summary>
    Public Sub Language_En()

        lang(0) = "Convert"
        lang(1) = "Resize"
        lang(2) = "Rename"
        lang(3) = "Animated GIF"
        lang(4) = "Start digits at"
        lang(5) = "Nb Digits"
        lang(6) = "Watermark"
        lang(7) = "Size (10 to 100% of image)"
        lang(8) = "Location"
        lang(9) = "Wallpaper"
        lang(10) = "Select or drop images here ..."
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
        lang(25) = "Tool batch of images to rename, resize them, add watermark, and all in one operation."
        lang(26) = "Open..."
        lang(27) = "Watermark..."
        lang(28) = "Display"
        lang(29) = "Opacity (0 to 90%)"
        lang(30) = "Optimized"
        lang(31) = "Would you make that color transparent ?" & vbCrLf & vbCrLf & "[Yes] - Change Color" & vbCrLf & "[No] - Colour previous" & vbCrLf & "[Cancel] - No Color"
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
        Lang_Effect(7) = "Rounding"
    End Sub

End Module
