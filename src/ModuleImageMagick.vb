' Builds ImageMagick command lines for image effects, resizing, cropping, format conversion,
' animated GIFs, filters and watermarks. Each command is either run at once or queued for display
' in a virtual ListView. The effect methods build an argument string and pass it through
' Image_convert, Image_composite or Image_mogrify to Ajouter_traitement. When bb_imagemagick is
' True, Ajouter_traitement appends a Commande to tb_imagemagick through Memoriser_traitement;
' otherwise it starts the executable from Dir_Appl and waits for it to end. Lv_colonnes sets the
' columns, Lv_Afficher attaches OnRetrieveVirtualItem and sizes the list from the queue, and
' Clear_Lv_Afficher detaches that handler. Multi-step effects depend on call order because later
' steps read temporary files that earlier steps write, while Create_image runs its commands
' immediately through Exec_ImageMagick_filigrane.
Imports System
Imports System.IO
Imports System.Drawing.Image
Imports System.Windows.Forms

Imports System.Drawing.Drawing2D
Imports System.Drawing


Module ModuleImageMagick

    ''' <summary>
    ''' One queued ImageMagick step. The plain fields hold what would be executed, and the Aff_
    ''' fields hold shortened forms that are only used to fill the ListView columns.
    ''' </summary>
    Public Structure Commande
        ''' <summary>
        ''' Image index shown on the row through Lv_Item_couleurs; every entry recorded by this
        ''' module gets 0, because the three Image_ helpers pass 0.
        ''' </summary>
        Dim coul As Integer
        Dim source_image As String  'l'image d'origine
        ''' <summary>
        ''' Full path of the executable, made by Memoriser_traitement as Dir_Appl followed by the
        ''' program file name.
        ''' </summary>
        Dim prog As String
        ''' <summary>
        ''' Complete argument string, with source and destination paths already quoted inside it.
        ''' </summary>
        Dim arguments As String
        ''' <summary>
        ''' Label of the effect shown in its own column; it is not passed to the program.
        ''' </summary>
        Dim action As String
        Dim dest_image As String  'l'image de destination

        Dim Aff_source_image As String  'l'image d'origine
        Dim Aff_prog As String
        Dim Aff_arguments As String
        Dim Aff_dest_image As String  'l'image de destination

    End Structure

    ''' <summary>
    ''' True queues each command in tb_imagemagick without running it; False makes
    ''' Ajouter_traitement start the program and block until it exits.
    ''' </summary>
    Public bb_imagemagick As Boolean = True
    ''' <summary>
    ''' Queue of recorded commands. Memoriser_traitement writes at index nb_imagemagick and then
    ''' grows the array, so one empty slot always follows the last recorded entry.
    ''' </summary>
    Public tb_imagemagick() As Commande
    ''' <summary>
    ''' Count of recorded entries and index of the next free slot in tb_imagemagick.
    ''' </summary>
    Public nb_imagemagick As Integer

    ''' <summary>
    ''' Rebuilds the columns for the command list. Their order must match the string array built in
    ''' OnRetrieveVirtualItem: row index, number, program, source, arguments, action, destination.
    ''' </summary>
    Public Sub Lv_colonnes(ByRef Lv As ListView, Il As ImageList)

        Try
            With Lv
                ' Clear removes both items and columns, so repeated calls do not stack duplicate
                ' columns.
                .Clear()
                ' Sorting is turned off because a virtual list gets its rows by index from
                ' tb_imagemagick and cannot be reordered by the control.
                .Sorting = SortOrder.None
                .ListViewItemSorter = Nothing

                .View = View.Details
                .SmallImageList = Il

                .ContextMenuStrip = Nothing

                ' The first column shows the raw zero-based index that OnRetrieveVirtualItem puts
                ' in the item text.
                .Columns.Add("id").Width = 33
                .Columns.Add(lang(46)).Width = 100
                .Columns.Add(lang(47)).Width = 100
                ' A width of 0 keeps this column present but invisible, so the following sub-items
                ' still line up with their headers.
                .Columns.Add(lang(49)).Width = 0
                .Columns.Add(lang(48)).Width = 300
                .Columns.Add(lang(50)).Width = 300
                .Columns.Add(lang(49)).Width = 400


            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shortens a path string for display only, by removing every occurrence of the output folder
    ''' and of the user's Pictures folder anywhere in the text. The executed arguments are left
    ''' untouched.
    ''' </summary>
    Private Function Path_court(ByVal chemin As String) As String

        Dim ch As String
        ch = Replace(chemin, My.Settings.OutputDir, "")
        ch = Replace(ch, My.Computer.FileSystem.SpecialDirectories.MyPictures, "")

        Return ch
    End Function

    'designate an event handler
    Private Sub OnRetrieveVirtualItem(ByVal sender As Object, ByVal e As RetrieveVirtualItemEventArgs)
        ' Called by the ListView for each row it needs in virtual mode. e.ItemIndex must be lower
        ' than VirtualListSize, and Lv_Afficher sets that size so the trailing empty slot of
        ' tb_imagemagick is never requested.
        Try
            Dim itm As ListViewItem
            ' The index is formatted on four digits starting at 1, so row index 0 shows "0001" and
            ' index 41 shows "0042". Any exception, such as an index outside the array, is
            ' swallowed and the row is left empty.
            itm = New ListViewItem(New String() {e.ItemIndex,
                Format(e.ItemIndex + 1, "0000"), tb_imagemagick(e.ItemIndex).Aff_prog, tb_imagemagick(e.ItemIndex).Aff_source_image, tb_imagemagick(e.ItemIndex).Aff_arguments, tb_imagemagick(e.ItemIndex).action,
                tb_imagemagick(e.ItemIndex).Aff_dest_image})

            e.Item = itm
            e.Item.UseItemStyleForSubItems = True
            ' Lv_Item_couleurs sets UseItemStyleForSubItems back to False and picks the row icon
            ' from coul.
            Lv_Item_couleurs(itm, tb_imagemagick(e.ItemIndex).coul)


        Catch ex As Exception
        End Try
    End Sub

    Public Sub Lv_Afficher(ByRef Lv As ListView)

        Try
            If Not (tb_imagemagick Is Nothing) Then
                ' Always suspend and resume layout so
                ' that the control is not repainted every time
                ' an item is added to it.
                Lv.SuspendLayout()

                ' Each call attaches the handler again and Clear_Lv_Afficher detaches one, so the
                ' two calls should stay paired or each row is built more than once per request.
                ' add retrieve virtual event (before the size, which may already ask for rows)
                AddHandler Lv.RetrieveVirtualItem, _
                AddressOf OnRetrieveVirtualItem
                Lv.VirtualMode = True
                ' The array always holds one unfilled slot after the recorded entries. For
                ' example, three recorded commands give nb_imagemagick = 3 and Length = 4, so the
                ' list shows 3 rows.
                Lv.VirtualListSize = tb_imagemagick.Length - 1

                Lv.ResumeLayout()
            End If
            ' The refresh runs even when the queue was never allocated, so the control repaints in
            ' either case.
            Lv.Refresh()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Detaches one attachment of OnRetrieveVirtualItem. Call it once for each earlier Lv_Afficher
    ''' so that rows are built only once per request.
    ''' </summary>
    Public Sub Clear_Lv_Afficher(ByRef lv As ListView)
        RemoveHandler lv.RetrieveVirtualItem, _
                AddressOf OnRetrieveVirtualItem
    End Sub

    ''' <summary>
    ''' Sets the row icon from the ImageList given to Lv_colonnes, so coul must be a valid index in
    ''' that list for an icon to appear.
    ''' </summary>
    Public Sub Lv_Item_couleurs(ByVal Lv_item As ListViewItem, ByVal coul As Integer)
        With Lv_item
            .UseItemStyleForSubItems = False
            .ImageIndex = coul
        End With
    End Sub

    ''' <summary>
    ''' Appends one command at index nb_imagemagick. tb_imagemagick must already have an element at
    ''' that index. After the count is incremented, ReDim Preserve makes the array nb_imagemagick +
    ''' 1 long, so the next call again finds a free slot.
    ''' </summary>
    Private Sub Memoriser_traitement(ByVal Coul As Integer, ByVal source_img As String, ByVal prog As String, ByVal arguments As String, ByVal image_dest As String, ByVal action As String)

        tb_imagemagick(nb_imagemagick).coul = Coul
        tb_imagemagick(nb_imagemagick).source_image = source_img
        ' The stored path repeats the Dir_Appl concatenation used by Ajouter_traitement, so a
        ' recorded entry names the same executable that would have been started.
        tb_imagemagick(nb_imagemagick).prog = Dir_Appl + prog
        tb_imagemagick(nb_imagemagick).arguments = arguments
        tb_imagemagick(nb_imagemagick).action = action
        tb_imagemagick(nb_imagemagick).dest_image = image_dest

        ' The display fields are derived from the stored values: file names only for images, the
        ' program name without ".exe", and the arguments with known base folders removed.
        tb_imagemagick(nb_imagemagick).Aff_source_image = Path.GetFileName(tb_imagemagick(nb_imagemagick).source_image)
        tb_imagemagick(nb_imagemagick).Aff_prog = Path.GetFileNameWithoutExtension(tb_imagemagick(nb_imagemagick).prog)
        tb_imagemagick(nb_imagemagick).Aff_arguments = Path_court(tb_imagemagick(nb_imagemagick).arguments)
        tb_imagemagick(nb_imagemagick).Aff_dest_image = Path.GetFileName(tb_imagemagick(nb_imagemagick).dest_image)

        nb_imagemagick += 1
        ReDim Preserve tb_imagemagick(nb_imagemagick)

    End Sub

    ''' <summary>
    ''' Central dispatcher for every command built in this module. It does nothing once b_stop is
    ''' set, and it also does nothing, without any message, when the program file is not found in
    ''' Dir_Appl. Otherwise it records or runs the command depending on bb_imagemagick. Errors are
    ''' shown in a message box.
    ''' </summary>
    Private Sub Ajouter_traitement(ByVal Coul As Integer, ByVal prog As String, ByVal image_source As String, ByVal arguments As String, ByVal image_dest As String, ByVal action As String)

        Try
            If b_stop Then
                Return
            End If

            If File.Exists(Dir_Appl & prog) Then
                If bb_imagemagick Then
                    Memoriser_traitement(Coul, image_source, prog, arguments, image_dest, action)

                Else

                    Dim myP As New Process()
                    ' The console window is hidden, and WaitForExit makes each step finish before
                    ' the next one starts. Multi-step effects rely on this so they can read the
                    ' files earlier steps wrote.
                    myP.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                    myP.StartInfo.FileName = Dir_Appl & prog
                    myP.StartInfo.Arguments = arguments
                    myP.Start()
                    myP.WaitForExit()
                    myP.Close()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Routes a command to convert.exe. The source and destination are only used for the display
    ''' columns, and the argument string must already contain them.
    ''' </summary>
    Private Sub Image_convert(ByVal image_source As String, ByVal arguments As String, ByVal image_dest As String, ByVal action As String)
        Ajouter_traitement(0, "convert.exe", image_source, arguments, image_dest, action)
    End Sub

    ''' <summary>
    ''' Routes a command to composite.exe, which takes the overlay, the background and the output in
    ''' that order within the arguments.
    ''' </summary>
    Private Sub Image_composite(ByVal image_source As String, ByVal arguments As String, ByVal image_dest As String, ByVal action As String)
        Ajouter_traitement(0, "composite.exe", image_source, arguments, image_dest, action)

    End Sub

    ''' <summary>
    ''' Routes a command to mogrify.exe, which edits files in place.
    ''' </summary>
    Private Sub Image_mogrify(ByVal image_source As String, ByVal arguments As String, ByVal image_dest As String, ByVal action As String)
        Ajouter_traitement(0, "mogrify.exe", image_source, arguments, image_dest, action)
    End Sub

    Public Sub Transparence(ByVal Source_path As String, ByVal Destination_path As String)
        ' Sets white pixels to transparent and writes the result to the destination.
        Dim maValeur As String =
           """" & Source_path & """" & " -background transparent -transparent-color white """ & Destination_path & """"

        Image_convert(Source_path, _
                      maValeur, _
                      Destination_path, _
                      "Tansparence")
    End Sub

    Public Sub Noir_et_blanc(ByVal Source_path As String, ByVal Destination_path As String, name_effect As String)
        ' Converts the image to the Gray colorspace.
        Dim maValeur As String =
           """" & Source_path & """" & " -colorspace Gray """ & Destination_path & """"

        Image_convert(Source_path, _
                      maValeur, _
                      Destination_path, _
                      name_effect)
    End Sub

    Public Sub Sepia(ByVal Source_path As String, ByVal Destination_path As String, name_effect As String)
        Dim maValeur As String =
          """" & Source_path & """" & " -sepia-tone 80%% """ & Destination_path & """"

        Image_convert(Source_path, _
                      maValeur, _
                      Destination_path, _
                      name_effect)
    End Sub

    Public Sub Monochrome_image(ByVal Source_path As String, ByVal Destination_path As String, name_effect As String)
        ' Reduces the image to two colours with -monochrome.
        Dim maValeur As String =
            """" & Source_path & """" & " -background None -monochrome """ & Destination_path & """"

        Image_convert(Source_path, _
                      maValeur, _
                      Destination_path, _
                     name_effect)
    End Sub

    Public Sub Border1_image(ByVal Source_path As String, ByVal Destination_path As String, name_effect As String)
        ' The +raise form draws a 40-pixel sunken bevel on the image edges.
        Dim maValeur As String =
            """" & Source_path & """" & " -background black +raise 40 """ & Destination_path & """"

        Image_convert(Source_path, _
                      maValeur, _
                      Destination_path, _
                         name_effect)
    End Sub

    Public Sub Border2_image(ByVal Source_path As String, ByVal Destination_path As String, name_effect As String)
        ' Three parenthesised branches are combined in order. The first is a blurred,
        ' level-adjusted copy; the second is a black interior with a 50x50 white border composited
        ' over it; the third is a black interior with a thin white and a wide black border, added
        ' with the screen compose method.
        Dim maValeur As String =
            """" & Source_path & """" & " ( +clone -blur 0x3 +level 20%%,100%% ) ( +clone -gamma 0 -shave 50x50 -bordercolor white -border 50x50 ) -composite ( +clone -gamma 0 -shave 50x50 -bordercolor white -border 1x1 -bordercolor black -border 50x50 ) -compose screen -composite """ & Destination_path & """"

        Image_convert(Source_path, _
                      maValeur, _
                      Destination_path, _
                        name_effect)
    End Sub

    Public Sub Cartoon_image(ByVal Source_path As String, ByVal Destination_path As String, name_effect As String)
        ' Fixed temporary names in the system Temp folder, so two cartoon runs in a row reuse and
        ' overwrite the same files.
        Dim Src1 As String = Good_DIR(My.Computer.FileSystem.SpecialDirectories.Temp) & "tmpA2.jpg"
        Dim Src2 As String = Good_DIR(My.Computer.FileSystem.SpecialDirectories.Temp) & "tmpA3.jpg"

        Dim maValeur As String

        ' Step 1 writes a posterised, slightly blurred copy limited to 10 colours per channel to
        ' Src1. Its row still shows Destination_path as the target.
        maValeur = _
              """" & Source_path & """" & " -median 2 -separate -colors 10 +dither -combine -blur 0x1 """ & Src1 & """"

        Image_convert(Source_path, _
                      maValeur, _
                      Destination_path, _
                      name_effect)

        ' Step 2 builds an edge mask from the grayscale source. Two 3x3 convolutions with 50% bias
        ' find the edges, the squared responses are summed, and a threshold at 80% produces a mask
        ' that is written to Src2.
        maValeur = _
               "( """ & Source_path & """" & " -colorspace gray -median 2 ) ( -clone 0 -bias 50%% -convolve ""-1,0,1,-1,0,1,-1,0,1"" -solarize 50%% ) ( -clone 0 -bias 50%% -convolve ""1,1,1,0,0,0,-1,-1,-1"" -solarize 50%% ) ( -clone 1 -clone 1 -compose multiply -composite -gamma 2 ) ( -clone 2 -clone 2 -compose multiply -composite -gamma 2 ) -delete 0-2 -compose plus -composite -threshold 80%% """ & Src2 & """"

        Image_convert(Source_path, _
             maValeur, _
             Destination_path, _
                       name_effect)

        ' Step 3 multiplies the posterised image by the edge mask into the destination. It needs
        ' the files from steps 1 and 2, so the three calls must stay in this order.
        maValeur = _
             """" & Src1 & """ """ & Src2 & """ -compose multiply -composite """ & Destination_path & """"

        Image_convert(Source_path, _
             maValeur, _
             Destination_path, _
                       name_effect)
    End Sub

    ''' <summary>
    ''' Rounds the corners by drawing a white rounded rectangle of the image size and keeping only
    ''' the source pixels inside it (SrcIn). img_size must be "WxH", as returned by Size_Image.
    ''' </summary>
    Public Sub Roundit1_image(ByVal img_size As String, ByVal Source_path As String, ByVal Destination_path As String, name_effect As String)
        'http://www.imagemagick.org/Usage/thumbnails/

        Dim tb() As String = Split(img_size, "x")
        ' The string parts are converted to Integer implicitly; text that is not a number raises
        ' an exception that this method does not catch.
        Dim W As Integer = tb(0)
        Dim H As Integer = tb(1)

        ' The corner radius is 10% of the width. "/" gives a Double that is rounded when stored: W
        ' = 640 gives 64, and W = 45 gives 4.5, which rounds to 4.
        Dim Dpc As Integer = W * 10 / 100
        Dim maValeur As String =
            " -size " & W & "x" & H & " xc:none -fill white -draw ""roundRectangle 0, 0 " & W & ", " & H & " " & Dpc & ", " & Dpc & " "" """ & Source_path & """ -compose SrcIn -composite """ & Destination_path & """"

        Image_convert(Source_path, _
                      maValeur, _
                      Destination_path, _
                      name_effect)
    End Sub
    ''' <summary>
    ''' Softens the edges by blurring only the alpha channel, with a sigma of 10% of the width, then
    ''' stretching alpha from 50%..100% so the interior stays opaque. W = 640 gives "-blur 0x64".
    ''' </summary>
    Public Sub Roundit2_image(ByVal img_size As String, ByVal Source_path As String, ByVal Destination_path As String, name_effect As String)

        Dim tb() As String = Split(img_size, "x")
        Dim W As Integer = tb(0)
        Dim H As Integer = tb(1)

        Dim Dpc As Integer = W * 10 / 100

        Dim maValeur As String =
            """" & Source_path & """" & " -alpha set -virtual-pixel transparent -channel A -blur 0x" & Dpc & " -level 50%%,100%% +channel """ & Destination_path & """"

        Image_convert(Source_path, _
                      maValeur, _
                      Destination_path, _
                      name_effect)
    End Sub

    Public Sub Ombre_image(ByVal Source_path As String, ByVal Destination_path As String, name_effect As String)
        ' The shadow parameters give 40% opacity, a blur sigma of 3 and an offset of 20,20. +swap
        ' puts the shadow behind the image, and -mosaic flattens both onto a white background.
        Dim maValeur As String =
            """" & Source_path & """" & " ( +clone -background black -shadow 40x3+20+20 ) +swap -background white -mosaic """ & Destination_path & """"

        Image_convert(Source_path, _
                      maValeur, _
                      Destination_path, _
                       name_effect)
    End Sub

    Public Sub Pencil_image(ByVal Source_path As String, ByVal Destination_path As String, name_effect As String)
        ' The negated, blurred clone is colour-dodged onto the original to produce pencil-like
        ' strokes. Saturation 0 in -modulate removes colour, and -auto-level stretches the result
        ' to the full range.
        Dim maValeur As String =
            """" & Source_path & """" & " ( -clone 0 -negate -blur 0x5 ) -compose colordodge -composite -modulate 100,0,100 -auto-level """ & Destination_path & """"

        Image_convert(Source_path, _
                      maValeur, _
                      Destination_path, _
                       name_effect)
    End Sub

    Public Sub Polaroid_image(ByVal Source_path As String, ByVal Destination_path As String, name_effect As String)
        ' The caption is set before the image is read so that it applies to it. -polaroid 0 adds
        ' the photo frame with no rotation.
        Dim maValeur As String =
            " -caption %%c """ & Source_path & """" & " -gravity center -bordercolor Lavender -polaroid 0 """ & Destination_path & """"

        Image_convert(Source_path, _
                      maValeur, _
                      Destination_path, _
                      name_effect)

    End Sub

    ''' <summary>
    ''' InStr returns the match position, and any non-zero value counts as True. This makes the
    ''' extension test case-insensitive and also matches any extension that merely contains "gif" or
    ''' "png".
    ''' </summary>
    Public Sub Convertir(ByVal source As String, ByVal destination As String, ByVal action As String)
        If InStr(IO.Path.GetExtension(source), "gif", CompareMethod.Text) Then
            If InStr(IO.Path.GetExtension(destination), "png", CompareMethod.Text) Then
                ' A GIF converted to PNG gets an extra draw step that applies the "none" fill with
                ' the matte method at point 0,0. All other pairs are converted with a plain
                ' source-to-destination call.
                Image_convert(
                    source,
                   """" & source & """ -fill none -draw ""matte 0,0 point"" """ & destination & """",
                    destination,
                    action)
            Else
                Image_convert(
            source,
           """" & source & """ """ & destination & """",
            destination,
            action)
            End If
        Else
            Image_convert(
       source,
      """" & source & """ """ & destination & """",
       destination,
       action)

        End If
    End Sub

    ''' <summary>
    ''' Assembles an animated GIF from several frames. fichiers_sources is inserted as it stands, so
    ''' the caller must supply it already quoted and separated. rep_destination must end with a
    ''' separator.
    ''' </summary>
    Public Sub Convertir_AnimGIF(ByVal premier_fichier As String,
                                 ByVal fichiers_sources As String,
                                 ByVal delay As String,
                                 ByVal rep_destination As String)

        Try
            Dim nom_de_fichier As String

            ' The file name comes from the current date and time converted to text in the current
            ' culture. Spaces, slashes, backslashes and colons are removed so that it is a single
            ' valid name ending in ".gif".
            nom_de_fichier = Date.Now
            nom_de_fichier = Replace(nom_de_fichier, " ", "")
            nom_de_fichier = Replace(nom_de_fichier, "\", "")
            nom_de_fichier = Replace(nom_de_fichier, "/", "")
            nom_de_fichier = Replace(nom_de_fichier, ":", "")
            nom_de_fichier = nom_de_fichier & ".gif"

            ' -loop 0 makes the animation repeat without end. delay is placed before the frames so
            ' that it applies to each of them.
            Image_convert(premier_fichier,
                          "-delay " & delay & " -loop 0 " & fichiers_sources & " """ & rep_destination & nom_de_fichier & """",
                          rep_destination & nom_de_fichier,
                          "GIF - " & lang(58))


            ' The path is stored even when the command was only queued, so Fich_Anim_Gif may name
            ' a file that does not exist yet.
            Fich_Anim_Gif = rep_destination & nom_de_fichier
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' A geometry with only a width resizes to that width and keeps the aspect ratio.
    ''' </summary>
    Public Sub Image_resize_largeur(ByVal Source_path As String, ByVal W As Integer, ByVal DestinationPath As String, name_effect As String)
        Dim maValeur As String =
            """" & Source_path & """" & " -resize " & W & " """ & DestinationPath & """"
        Image_convert(Source_path, _
                      maValeur, _
                      DestinationPath, _
                       name_effect)
    End Sub

    ''' <summary>
    ''' "WxH" fits the image inside the box while keeping its aspect ratio, so 800x600 into 400x400
    ''' gives 400x300.
    ''' </summary>
    Public Sub Image_resize(ByVal Source_path As String, ByVal W As Integer, ByVal H As Integer, ByVal DestinationPath As String, name_effect As String)
        Dim maValeur As String
        maValeur = _
            """" & Source_path & """" & " -resize " & W & "x" & H & " """ & DestinationPath & """"
        Image_convert(Source_path, _
                      maValeur, _
                      DestinationPath, _
                      name_effect)
    End Sub

    ''' <summary>
    ''' Same as the numeric overload, but the geometry is passed through as written in size.
    ''' </summary>
    Public Sub Image_resize(ByVal Source_path As String, ByVal size As String, ByVal DestinationPath As String, name_effect As String)
        Dim maValeur As String
        maValeur = _
            """" & Source_path & """" & " -resize " & size & " """ & DestinationPath & """"
        Image_convert(Source_path, _
                      maValeur, _
                      DestinationPath, _
                      name_effect)
    End Sub


    ''' <summary>
    ''' The "!" suffix forces the exact size and ignores the aspect ratio, so 800x600 into 400x400
    ''' gives 400x400.
    ''' </summary>
    Public Sub Image_deformer(ByVal Source_path As String, ByVal W As Integer, ByVal H As Integer, ByVal DestinationPath As String, name_effect As String)
        Dim maValeur As String
        maValeur = _
            """" & Source_path & """" & " -resize " & W & "x" & H & "! """ & DestinationPath & """"
        Image_convert(Source_path, _
                       maValeur, _
                       DestinationPath, _
                       name_effect)
    End Sub

    Public Sub Image_deformer(ByVal Source_path As String, ByVal size As String, ByVal DestinationPath As String, name_effect As String)
        Dim maValeur As String
        maValeur = _
            """" & Source_path & """" & " -resize " & size & "! """ & DestinationPath & """"
        Image_convert(Source_path, _
                       maValeur, _
                       DestinationPath, _
                       name_effect)
    End Sub


    ''' <summary>
    ''' Cuts a WxH area around the centre. +repage removes the remaining canvas offset, so the
    ''' output starts at 0,0.
    ''' </summary>
    Public Sub Image_crop(ByVal Source_path As String, ByVal W As Integer, ByVal H As Integer, ByVal DestinationPath As String, name_effect As String)
        Dim maValeur As String
        maValeur = _
            """" & Source_path & """" & " -gravity center -crop " & W & "x" & H & "+0+0 +repage """ & DestinationPath & """"
        Image_convert(Source_path, _
                       maValeur, _
                       DestinationPath, _
                       name_effect)
    End Sub

    Public Sub Image_crop(ByVal Source_path As String, ByVal size As String, ByVal DestinationPath As String, name_effect As String)
        Dim maValeur As String
        maValeur = _
            """" & Source_path & """" & " -gravity center -crop " & size & "+0+0 +repage """ & DestinationPath & """"
        Image_convert(Source_path, _
                       maValeur, _
                       DestinationPath, _
                       name_effect)
    End Sub

    ''' <summary>
    ''' Builds the same fit-inside geometry as Image_resize with width and height.
    ''' </summary>
    Public Sub Image_size(ByVal Source_path As String, ByVal W As Integer, ByVal H As Integer, ByVal DestinationPath As String, name_effect As String)
        Dim maValeur As String =
            """" & Source_path & """" & " -resize " & W & "x" & H & " """ & DestinationPath & """"
        Image_convert(Source_path, _
                     maValeur, _
                     DestinationPath, _
                     name_effect)
    End Sub


    ''' <summary>
    ''' The "&gt;" suffix only shrinks images larger than WxH; smaller ones are left at their size.
    ''' </summary>
    Public Sub Image_size_only_largeur(ByVal Source_path As String, ByVal W As Integer, ByVal H As Integer, ByVal DestinationPath As String, name_effect As String)
        Dim maValeur As String =
            """" & Source_path & """" & " -resize " & W & "x" & H & "> """ & DestinationPath & """"
        Image_convert(Source_path, _
                     maValeur, _
                     DestinationPath, _
                     name_effect)
    End Sub


    ''' <summary>
    ''' The "^" suffix resizes so that the image covers WxH, with the smaller side matching. 800x600
    ''' into 400x400 gives about 533x400.
    ''' </summary>
    Public Sub Image_size_only_enlarge(ByVal Source_path As String, ByVal W As Integer, ByVal H As Integer, ByVal DestinationPath As String, name_effect As String)
        Dim maValeur As String =
            """" & Source_path & """" & " -resize " & W & "x" & H & "^ """ & DestinationPath & """"
        Image_convert(Source_path, _
                     maValeur, _
                     DestinationPath, _
                     name_effect)
    End Sub


    ''' <summary>
    ''' Flattens the alpha channel onto the colour coul, so transparent areas take that colour.
    ''' </summary>
    Public Sub Image_remplacer_transparence_par_couleur(ByVal Source_path As String, ByVal coul As String, ByVal DestinationPath As String, name_effect As String)
        Dim maValeur As String =
            """" & Source_path & """" & " -background " & coul & " -alpha remove """ & DestinationPath & """"
        Image_convert(Source_path, _
                     maValeur, _
                     DestinationPath, _
                     name_effect)
    End Sub

    ''' <summary>
    ''' Returns the pixel size as "WxH" (1024 by 768 gives "1024x768"), the form that
    ''' Roundit1_image, Filtre_image and Tag_image split on "x". Nothing is returned for a missing
    ''' file or on any error.
    ''' </summary>
    Public Function Size_Image(ByVal FichierSource As String) As String
        Try

            If File.Exists(FichierSource) Then

                'Mettre une picturebox sur un formulaire donc ici FormImage

                FormImage.PictureBox1.Visible = False
                ' The image is loaded into the hidden PictureBox of FormImage just to read its
                ' size, and it is disposed right after so the file is not held open.
                FormImage.PictureBox1.SizeMode = PictureBoxSizeMode.AutoSize
                FormImage.PictureBox1.Image = Image.FromFile(FichierSource)


                Dim largeur As Integer = FormImage.PictureBox1.Image.Width
                Dim hauteur As Integer = FormImage.PictureBox1.Image.Height
                Dim st As String = largeur & "x" & hauteur

                FormImage.PictureBox1.Image.Dispose()
                Return st
            Else
                Return Nothing
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Resizes a filter image to the target size, optionally rounds it, sets its transparency, then
    ''' composites it centred onto destination in place. Nothing happens when img_size is Nothing.
    ''' </summary>
    Public Sub Filtre_image(b_resize_filtre As Boolean, ByVal img_size As String, ByVal filtre As String, ByVal destination As String)

        Try

            Dim W, H As Integer
            Dim tb_img() As String
            ' Fixed names in Repertoire_tmp; each call overwrites them.
            Dim Filtre_resize As String = Good_DIR(Repertoire_tmp) & "filter.png"
            Dim filter_temp As String = Good_DIR(Repertoire_tmp) & "filter_temp.png"


            If img_size <> Nothing Then

                If b_resize_filtre Then
                    tb_img = Split(img_size, "x")
                    W = tb_img(0)
                    H = tb_img(1)
                    ' The filter is stretched to the exact image size with "!" so that it covers
                    ' the whole picture.
                    Image_deformer(filtre, W, H, Filtre_resize, lang(36) & " - " & lang(1) & " " & img_size) 'deforme

                    If My.Settings.b_effect Then
                        Select Case My.Settings.cmb_effect
                            Case 7
                                ' With effect 7 selected, the corners of the resized filter are
                                ' rounded in place, with the same file as source and destination.
                                Roundit1_image(img_size, Filtre_resize, Filtre_resize, lang(36) & " - " & Lang_Effect(7)) 'rond

                            Case 8

                        End Select
                    End If

                    ' Each level divides the alpha channel by a factor, so 1.0 leaves it unchanged
                    ' and 2 halves it (255 becomes 127.5). The label gives the matching
                    ' percentage.
                    Select Case My.Settings.Transparence_filtre
                        Case 1
                            ' At level 1 the alpha is divided by 1.1 when an animated GIF is being
                            ' made and by 1.0 otherwise; both cases carry the "0%" label.
                            If My.Settings.b_animGIF Then
                                Image_convert(Filtre_resize, _
                                              """" & Filtre_resize & """ -channel Alpha -evaluate Divide 1.1 """ & filter_temp & """", _
                                              filter_temp,
                                              lang(36) & " - " & lang(55) & " 0%")
                            Else
                                Image_convert(Filtre_resize, _
                                         """" & Filtre_resize & """ -channel Alpha -evaluate Divide 1.0 """ & filter_temp & """", _
                                         filter_temp,
                                         lang(36) & " - " & lang(55) & " 0%")
                            End If
                        Case 2
                            Image_convert(Filtre_resize, _
                                          """" & Filtre_resize & """ -channel Alpha -evaluate Divide 1.2 """ & filter_temp & """", _
                                          filter_temp,
                                          lang(36) & " - " & lang(55) & " 10%")
                        Case 3
                            Image_convert(Filtre_resize, _
                                          """" & Filtre_resize & """ -channel Alpha -evaluate Divide 1.3 """ & filter_temp & """", _
                                          filter_temp,
                                          lang(36) & " - " & lang(55) & " 20%")
                        Case 4
                            Image_convert(Filtre_resize, _
                                          """" & Filtre_resize & """ -channel Alpha -evaluate Divide 1.4 """ & filter_temp & """", _
                                          filter_temp,
                                          lang(36) & " - " & lang(55) & " 30%")
                        Case 5
                            Image_convert(Filtre_resize, _
                                          """" & Filtre_resize & """ -channel Alpha -evaluate Divide 1.5 """ & filter_temp & """", _
                                          filter_temp,
                                          lang(36) & " - " & lang(55) & " 40%")
                        Case 6
                            Image_convert(Filtre_resize, _
                                          """" & Filtre_resize & """ -channel Alpha -evaluate Divide 2 """ & filter_temp & """", _
                                          filter_temp,
                                          lang(36) & " - " & lang(55) & " 50%")
                        Case 7
                            Image_convert(Filtre_resize, _
                                          """" & Filtre_resize & """ -channel Alpha -evaluate Divide 3 """ & filter_temp & """", _
                                          filter_temp,
                                          lang(36) & " - " & lang(55) & " 60%")
                        Case 8
                            Image_convert(Filtre_resize, _
                                          """" & Filtre_resize & """ -channel Alpha -evaluate Divide 4 """ & filter_temp & """", _
                                          filter_temp,
                                          lang(36) & " - " & lang(55) & " 70%")
                        Case 9
                            Image_convert(Filtre_resize, _
                                          """" & Filtre_resize & """ -channel Alpha -evaluate Divide 5 """ & filter_temp & """", _
                                          filter_temp,
                                          lang(36) & " - " & lang(55) & " 80%")
                        Case 10
                            Image_convert(Filtre_resize, _
                                          """" & Filtre_resize & """ -channel Alpha -evaluate Divide 6 """ & filter_temp & """", _
                                          filter_temp,
                                          lang(36) & " - " & lang(55) & " 90%")
                        Case Else
                            ' For any other level the resized filter is used directly, without a
                            ' transparency step.
                            filter_temp = Filtre_resize

                    End Select

                End If

                ' When b_resize_filtre is False, this composite reads filter_temp.png as it
                ' already stands in Repertoire_tmp, because no new one is made in this call.
                ' destination serves as both background and output.
                Image_composite(filter_temp, _
                                     """" & filter_temp & """ -gravity center """ & destination & """ """ & destination & """", _
                                  destination, _
                                  lang(36) & " - " & lang(56))
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Resizes a watermark relative to the image, sets its transparency, then composites it onto
    ''' destination in place. Nothing happens when img_size is Nothing.
    ''' </summary>
    Public Sub Tag_image(b_resize_filigrane As Boolean, ByVal img_size As String, ByVal tag As String, ByVal tag_size As String,
                         ByVal Gravity As String, ByVal source As String, ByVal destination As String,
                         ByVal pos_X As Integer, ByVal pos_Y As Integer, num As Integer)

        Try

            Dim W, H As Integer
            Dim tb_img() As String
            Dim taille_tag As String
            Dim Watermark_tmp As String = Good_DIR(Repertoire_tmp) & "watermark.png"
            Dim Watermark_transparent As String = Good_DIR(Repertoire_tmp) & "watermark_temp.png"


            If img_size <> Nothing Then

                If b_resize_filigrane Then
                    tb_img = Split(img_size, "x")
                    W = tb_img(0)
                    H = tb_img(1)

                    ' tag_size is a percentage of the image size: "800x600" with tag_size "25"
                    ' gives W = 200 and H = 150. The Double results are rounded when stored in
                    ' Integer.
                    W = W * tag_size / 100
                    H = H * tag_size / 100

                    taille_tag = W & "x" & H

                    ' Below 100%, the watermark is fitted inside the box and keeps its aspect
                    ' ratio; at 100% or more, it is stretched to the exact size.
                    If CInt(tag_size) < 100 Then
                        Image_resize(tag, W, H, Watermark_transparent, lang(6) & " - " & lang(1) & " " & taille_tag)
                    Else
                        Image_deformer(tag, W, H, Watermark_transparent, lang(6) & " - " & lang(1) & " " & taille_tag)
                    End If

                    ' Outside 1 to 10 no transparency step is queued, and the resized watermark
                    ' is added as it is.
                    Select Case My.Settings.Transparence_filigrane
                        ' Same divide factors as the filter levels, except that level 1 here
                        ' always uses 1.0.
                        Case 1
                            Image_convert(Watermark_transparent, _
                                          """" & Watermark_transparent & """ -channel Alpha -evaluate Divide 1.0 """ & Watermark_tmp & """", _
                                          Watermark_tmp,
                                          lang(6) & " - " & lang(55) & " 0%")
                        Case 2
                            Image_convert(Watermark_transparent, _
                                          """" & Watermark_transparent & """ -channel Alpha -evaluate Divide 1.2 """ & Watermark_tmp & """", _
                                          Watermark_tmp,
                                          lang(6) & " - " & lang(55) & " 10%")
                        Case 3
                            Image_convert(Watermark_transparent, _
                                          """" & Watermark_transparent & """ -channel Alpha -evaluate Divide 1.3 """ & Watermark_tmp & """", _
                                          Watermark_tmp,
                                          lang(6) & " - " & lang(55) & " 20%")
                        Case 4
                            Image_convert(Watermark_transparent, _
                                          """" & Watermark_transparent & """ -channel Alpha -evaluate Divide 1.4 """ & Watermark_tmp & """", _
                                          Watermark_tmp,
                                          lang(6) & " - " & lang(55) & " 30%")
                        Case 5
                            Image_convert(Watermark_transparent, _
                                          """" & Watermark_transparent & """ -channel Alpha -evaluate Divide 1.5 """ & Watermark_tmp & """", _
                                          Watermark_tmp,
                                          lang(6) & " - " & lang(55) & " 40%")
                        Case 6
                            Image_convert(Watermark_transparent, _
                                          """" & Watermark_transparent & """ -channel Alpha -evaluate Divide 2 """ & Watermark_tmp & """", _
                                          Watermark_tmp,
                                          lang(6) & " - " & lang(55) & " 50%")
                        Case 7
                            Image_convert(Watermark_transparent, _
                                          """" & Watermark_transparent & """ -channel Alpha -evaluate Divide 3 """ & Watermark_tmp & """", _
                                          Watermark_tmp,
                                          lang(6) & " - " & lang(55) & " 60%")
                        Case 8
                            Image_convert(Watermark_transparent, _
                                          """" & Watermark_transparent & """ -channel Alpha -evaluate Divide 4 """ & Watermark_tmp & """", _
                                          Watermark_tmp,
                                          lang(6) & " - " & lang(55) & " 70%")
                        Case 9
                            Image_convert(Watermark_transparent, _
                                          """" & Watermark_transparent & """ -channel Alpha -evaluate Divide 5 """ & Watermark_tmp & """", _
                                          Watermark_tmp,
                                          lang(6) & " - " & lang(55) & " 80%")
                        Case 10
                            Image_convert(Watermark_transparent, _
                                          """" & Watermark_transparent & """ -channel Alpha -evaluate Divide 6 """ & Watermark_tmp & """", _
                                          Watermark_tmp,
                                          lang(6) & " - " & lang(55) & " 90%")
                        Case Else
                            Watermark_tmp = Watermark_transparent
                    End Select

                End If

                ' Below 100%, the watermark is placed at Gravity with the pos_X and pos_Y offset.
                ' Otherwise it is centred. In both cases destination is overwritten with the
                ' result.
                If CInt(tag_size) < 100 Then
                    Image_composite(Watermark_tmp, _
                                          """" & Watermark_tmp & """ """ & destination & """ -gravity " & Gravity & " -geometry +" & pos_X & "+" & pos_Y & " """ & destination & """", _
                                               destination, _
                                               lang(6) & " - " & lang(56))
                Else
                    Image_composite(Watermark_tmp, _
                                         """" & Watermark_tmp & """ -gravity center """ & destination & """ """ & destination & """", _
                                      destination, _
                                      lang(6) & " - " & lang(56))

                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Queues a copy of the logo rotated 45 degrees counter-clockwise on a transparent background.
    ''' It is saved as PNG in OutputDir\Logo_45 under the source's base name.
    ''' </summary>
    Public Sub Rotate_image(ByVal Source_path As String)

        Try

            Dim angle As String

            angle = "-rotate -" & 45
            With My.Settings
                ' The target path is saved in the settings and its folder is created before the
                ' command is queued. The folder therefore exists even if the command runs later
                ' from the queue.
                .img_Logo_45 = Good_DIR(Good_DIR(.OutputDir) & "Logo_45") & Path.GetFileNameWithoutExtension(Source_path) & ".png"
                .Save()
                Creation_repertoire(Path.GetDirectoryName(.img_Logo_45))

                Image_convert(Source_path, _
                          """" & Source_path & """ -depth 8 -background transparent " & angle & " """ & .img_Logo_45 & """", _
                          .img_Logo_45,
                          lang(6) & " - " & lang(57))
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Runs an ImageMagick program immediately from exedir\App and waits for it to end. It ignores
    ''' bb_imagemagick and b_stop, so the watermark steps in Create_image always execute at once.
    ''' </summary>
    Private Sub Exec_ImageMagick_filigrane(ByVal prog As String, ByVal Arguments As String)
        Dim myP As New Process()
        myP.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        myP.StartInfo.FileName = Good_DIR(exedir & "App") & prog
        myP.StartInfo.Arguments = Arguments
        myP.Start()
        myP.WaitForExit()
        myP.Close()
    End Sub

    ''' <summary>
    ''' Renders the text tag as a watermark PNG in Dir_temp, then copies it to Dir_logo. choix
    ''' selects the style: 0 is an embossed look, 1 is a blurred outline, and any other value fills
    ''' the text with couleur.
    ''' </summary>
    Public Sub Create_image(ByVal Dir_logo As String, ByVal Dir_temp As String, ByVal tag As String, ByVal select_font As String, ByVal choix As Integer, ByVal couleur As String)


        Try
            ' The text is drawn at 80 points, and the canvas height equals the point size.
            Dim DimY As Integer = 80
            Dim DimX, fonty As Integer

            Dim w_filename As String = "Watermark_text.png"

            Select Case choix

                Case 0
                    ' Style 0 allows 80 pixels per character: "Logo" (4 characters) gives a 320x80
                    ' canvas.
                    DimX = tag.Length * DimY
                    fonty = DimY

                    ' Four steps in a fixed order: a grey text layer, a mask with shifted white
                    ' and black copies of the text, CopyOpacity to use the mask as alpha, and a
                    ' trim of the result. Each step reads the file written by the step before it.
                    Exec_ImageMagick_filigrane("convert.exe", "-size " & DimX & "x" & fonty & " xc:grey30 -font " & select_font & " -pointsize " & DimY & " -gravity center -draw ""fill grey70  text 0,0  '" & tag & "'"" """ & Dir_temp & "Watermark_fgnd.png""")
                    Exec_ImageMagick_filigrane("convert.exe", "-size " & DimX & "x" & fonty & " xc:black -font " & select_font & " -pointsize " & DimY & " -gravity center -draw ""fill white  text  1,1  '" & tag & "' text  0,0  '" & tag & "' fill black  text -1,-1 '" & tag & "'"" +matte """ & Dir_temp & "Watermark_mask.png""")
                    Exec_ImageMagick_filigrane("composite.exe", "-compose CopyOpacity """ & Dir_temp & "Watermark_mask.png"" """ & Dir_temp & "Watermark_fgnd.png"" """ & Dir_temp & w_filename & """")
                    Exec_ImageMagick_filigrane("mogrify.exe", "-trim +repage """ & Dir_temp & w_filename & """")

                Case 1
                    ' Styles 1 and others allow 40 pixels per character plus 90: "Logo" gives
                    ' 250x80. The text is drawn at x = 40 and y = 60.
                    DimX = (tag.Length * CInt(DimY / 2)) + DimY + 10
                    fonty = DimY

                    ' The text is drawn, its RGBA channels are blurred with sigma 6, and then the
                    ' text is drawn again with a black stroke and a transparent fill, leaving a
                    ' sharp outline over a soft glow.
                    Exec_ImageMagick_filigrane("convert.exe", "-size " & DimX & "x" & fonty & " xc:transparent -font " & select_font & " -pointsize " & DimY &
                                           " -draw ""text " & DimY / 2 & "," & CInt(DimY * 3 / 4) & " '" & tag & "'"" -channel RGBA -blur 0x6 -fill xc:transparent -stroke black -draw ""text " & DimY / 2 & "," & CInt(DimY * 3 / 4) & " '" & tag & "'"" """ & Dir_temp &
                                               w_filename & """")
                Case Else
                    DimX = (tag.Length * CInt(DimY / 2)) + DimY + 10
                    fonty = DimY

                    ' Same drawing as style 1, but the second pass fills the text with couleur.
                    Exec_ImageMagick_filigrane("convert.exe", "-size " & DimX & "x" & fonty & " xc:transparent -font " & select_font & " -pointsize " & DimY &
                                           " -draw ""text " & DimY / 2 & "," & CInt(DimY * 3 / 4) & " '" & tag & "'"" -channel RGBA -blur 0x6 -fill " & couleur & " -stroke black -draw ""text " & DimY / 2 & "," & CInt(DimY * 3 / 4) & " '" & tag & "'"" """ & Dir_temp &
                                               w_filename & """")

            End Select

            ' The target is Dir_logo & tag & choix & ".png", so tag "Logo" with choix 1 gives
            ' "Logo1.png", overwritten if present; a character not allowed in a file name becomes
            ' "_" ("a/b" gives "a_b1.png"). Dir_logo and Dir_temp must end with a separator.
            If File.Exists(Dir_temp & w_filename) Then File.Copy(Dir_temp & w_filename, Dir_logo & Nom_fichier_valide(tag) & choix & ".png", True)


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Le texte d'un filigrane nomme aussi son fichier : chaque caractère interdit dans un nom de
    ''' fichier y devient "_", et le fichier reste dans son dossier.
    ''' </summary>
    Public Function Nom_fichier_valide(ByVal texte As String) As String
        ' Replaces each character that the platform does not allow in file names; a string without
        ' such characters is returned as it was.
        For Each c As Char In Path.GetInvalidFileNameChars()
            texte = texte.Replace(c, "_"c)
        Next
        Return texte
    End Function

End Module
