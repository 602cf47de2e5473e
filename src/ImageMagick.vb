' Applies effects, format conversions, resizes and watermarks to image files by driving the
' ImageMagick command-line tools convert, composite and mogrify. Each public routine builds one
' quoted argument string and passes it to one of three private runners. A runner either starts the
' tool and waits for it or, when bb_imagemagick is set, only appends the command to tb_imagemagick
' for later execution; either way it logs the command to Form4.txt_debug. Multi-step routines such
' as cartoon_image and tag_image need each command's output file before the next command reads it,
' so queued entries must run in the order they were stored. Image dimensions are read through .NET
' by loading the file into Form3.PictureBox1 and disposing it again.
Imports System.Math
Imports System
Imports System.Drawing
Imports System.Drawing.Image
Imports System.Drawing.Bitmap
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Module ImageMagick

    ''' <summary>
    ''' Runs or queues one convert command. When b_stop is set, every call does nothing. When
    ''' convert.exe is absent from Dir_Appl, nothing runs or is queued and no message appears. Any
    ''' exception, such as Start failing to find the program, is shown in a message box instead of
    ''' reaching the caller.
    ''' </summary>
    Private Sub image_convert(ByVal arguments As String)
        Dim p As Process
        Try
            If b_stop = True Then
                Exit Sub
            End If
            If System.IO.File.Exists(Dir_Appl & "convert.exe") = True Then
                If bb_imagemagick = True Then
                    ' In queue mode the counter is raised first and ReDim Preserve grows the array
                    ' by one slot, keeping earlier entries, so the new command lands at the new
                    ' count. The log line pads that count to four digits: 7 becomes 0007.
                    nb_imagemagick += 1
                    ReDim Preserve tb_imagemagick(nb_imagemagick)
                    ' A backslash separator selects the Windows form, the full path under
                    ' Dir_Appl. Otherwise the bare tool name is stored and left to the system's
                    ' program lookup.
                    If car_sep = "\" Then
                        tb_imagemagick(nb_imagemagick).prog = Dir_Appl & "convert.exe"
                    Else
                        tb_imagemagick(nb_imagemagick).prog = "convert"
                    End If
                    tb_imagemagick(nb_imagemagick).arguments = arguments
                    Form4.txt_debug.Text &= vbCrLf & Format(nb_imagemagick, "0000") & " - " & tb_imagemagick(nb_imagemagick).prog & " " & tb_imagemagick(nb_imagemagick).arguments
                Else
                    ' In direct mode WaitForExit blocks until the tool ends, so its output file
                    ' exists before the caller's next command reads it. The counter is not raised
                    ' here, so the log repeats the last queued number.
                    If car_sep = "\" Then
                        p = New Process
                        p.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                        p.StartInfo.FileName = Dir_Appl & "convert.exe"
                        p.StartInfo.Arguments = arguments
                        p.Start()
                        p.WaitForExit()
                        p.Close()
                        Form4.txt_debug.Text &= vbCrLf & Format(nb_imagemagick, "0000") & " - " & Dir_Appl & "convert.exe " & arguments
                    Else
                        ' Here the window style keeps its default, and the name convert is
                        ' resolved by the system.
                        p = New Process
                        p.StartInfo.FileName = "convert"
                        p.StartInfo.Arguments = arguments
                        p.Start()
                        p.WaitForExit()
                        p.Close()
                        Form4.txt_debug.Text &= vbCrLf & Format(nb_imagemagick, "0000") & " - convert " & arguments
                    End If
                End If
            End If
        Catch exp As Exception
            MsgBox(exp.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same run-or-queue logic as image_convert, gated on composite.exe in Dir_Appl.
    ''' Composite overlays its first image on the second and writes the result to the last path.
    ''' </summary>
    Private Sub image_composite(ByVal arguments As String)
        Dim p As Process
        Try
            If b_stop = True Then
                Exit Sub
            End If
            If System.IO.File.Exists(Dir_Appl & "composite.exe") = True Then
                If bb_imagemagick = True Then
                    nb_imagemagick += 1
                    ReDim Preserve tb_imagemagick(nb_imagemagick)
                    If car_sep = "\" Then
                        tb_imagemagick(nb_imagemagick).prog = Dir_Appl & "composite.exe"
                    Else
                        tb_imagemagick(nb_imagemagick).prog = "composite"
                    End If
                    tb_imagemagick(nb_imagemagick).arguments = arguments
                    Form4.txt_debug.Text &= vbCrLf & Format(nb_imagemagick, "0000") & " - " & tb_imagemagick(nb_imagemagick).prog & " " & tb_imagemagick(nb_imagemagick).arguments
                Else
                    If car_sep = "\" Then
                        p = New Process
                        p.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                        p.StartInfo.FileName = Dir_Appl & "composite.exe"
                        p.StartInfo.Arguments = arguments
                        p.Start()
                        p.WaitForExit()
                        p.Close()
                        Form4.txt_debug.Text &= vbCrLf & Format(nb_imagemagick, "0000") & " - " & Dir_Appl & "composite.exe " & arguments
                    Else
                        p = New Process
                        p.StartInfo.FileName = "composite"
                        p.StartInfo.Arguments = arguments
                        p.Start()
                        p.WaitForExit()
                        p.Close()
                        Form4.txt_debug.Text &= vbCrLf & Format(nb_imagemagick, "0000") & " - composite " & arguments
                    End If

                End If
            End If
        Catch exp As Exception
            MsgBox(exp.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same run-or-queue logic for mogrify, which rewrites its input images in place
    ''' instead of writing a separate output.
    ''' </summary>
    Private Sub image_mogrify(ByVal arguments As String)
        Dim p As Process
        Try
            If b_stop = True Then
                Exit Sub
            End If
            If System.IO.File.Exists(Dir_Appl & "mogrify.exe") = True Then
                If bb_imagemagick = True Then
                    nb_imagemagick += 1
                    ReDim Preserve tb_imagemagick(nb_imagemagick)
                    If car_sep = "\" Then
                        tb_imagemagick(nb_imagemagick).prog = Dir_Appl & "mogrify.exe"
                    Else
                        tb_imagemagick(nb_imagemagick).prog = "mogrify"
                    End If
                    tb_imagemagick(nb_imagemagick).arguments = arguments
                    Form4.txt_debug.Text &= vbCrLf & Format(nb_imagemagick, "0000") & " - " & tb_imagemagick(nb_imagemagick).prog & " " & tb_imagemagick(nb_imagemagick).arguments
                Else
                    If car_sep = "\" Then
                        p = New Process
                        p.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                        p.StartInfo.FileName = Dir_Appl & "mogrify.exe"
                        p.StartInfo.Arguments = arguments
                        p.Start()
                        p.WaitForExit()
                        p.Close()
                        Form4.txt_debug.Text &= vbCrLf & Format(nb_imagemagick, "0000") & " - " & Dir_Appl & "mogrify.exe " & arguments
                    Else
                        p = New Process
                        p.StartInfo.FileName = "mogrify"
                        p.StartInfo.Arguments = arguments
                        p.Start()
                        p.WaitForExit()
                        p.Close()
                        Form4.txt_debug.Text &= vbCrLf & Format(nb_imagemagick, "0000") & " - mogrify " & arguments
                    End If
                End If
            End If
        Catch exp As Exception
            MsgBox(exp.Message)
        End Try
    End Sub

    Public Sub transparence(ByVal Source_path As String, ByVal Destination_path As String)
        ' Every path is wrapped in double quotes so that names with spaces stay one argument.
        ' -transparent-color names white as the colour recorded for transparency in formats that
        ' store one.
        image_convert("""" & Source_path & """ " & _
                      "-background transparent -transparent-color white " & """" & Destination_path & """")
    End Sub
    Public Sub Noir_et_blanc(ByVal Source_path As String, ByVal Destination_path As String)
        ' -colorspace Gray keeps luminance only and writes a grey image.
        image_convert("""" & Source_path & """ " & _
                                   "-colorspace Gray """ & Destination_path & """")
    End Sub
    Public Sub Sepia(ByVal Source_path As String, ByVal Destination_path As String)
        image_convert("""" & Source_path & """ " & _
                                   "-sepia-tone 80%% """ & Destination_path & """")
    End Sub
    Public Sub Monochrome_image(ByVal Source_path As String, ByVal Destination_path As String)
        ' -monochrome reduces the image to two colours, black and white, with dithering.
        image_convert("""" & Source_path & """ " & _
                      "-background None -monochrome " & """" & Destination_path & """")
    End Sub
    Public Sub Border1_image(ByVal Source_path As String, ByVal Destination_path As String)
        ' +raise 40 shades a 40-pixel band along the edges so the picture looks sunken. The image
        ' keeps its size.
        image_convert("""" & Source_path & """ " & _
                      "-background black +raise 40 " & """" & Destination_path & """")
    End Sub
    Public Sub Border2_image(ByVal Source_path As String, ByVal Destination_path As String)
        ' Makes a blurred, lightened clone and two masks, each shaved by 50 pixels and re-bordered
        ' back to the original size. Compositing these with the source gives the outer 50-pixel
        ' band a different look from the untouched centre.
        image_convert("""" & Source_path & """ " & _
                      "( +clone -blur 0x3 +level 20%%,100%% ) ( +clone -gamma 0 -shave 50x50 -bordercolor white -border 50x50 ) -composite ( +clone -gamma 0 -shave 50x50 -bordercolor white -border 1x1 -bordercolor black -border 50x50 ) -compose screen -composite """ & Destination_path & """")
    End Sub
    ''' <summary>
    ''' Makes a cartoon in three convert runs: a flat-colour layer, an edge layer, then a multiply
    ''' of the two. Both temp names are fixed, so each call overwrites the files of the previous
    ''' one.
    ''' </summary>
    Public Sub cartoon_image(ByVal Source_path As String, ByVal Destination_path As String)
        Dim temp1 As String = Good_DIR(My.Computer.FileSystem.SpecialDirectories.Temp) & "tmpA2.jpg"
        Dim temp2 As String = Good_DIR(My.Computer.FileSystem.SpecialDirectories.Temp) & "tmpA3.jpg"
        ' The flat layer is built this way: median 2 smooths noise, then each channel is reduced
        ' to 10 undithered colours, recombined and blurred slightly.
        image_convert("""" & Source_path & """ " & _
                      "-median 2 -separate -colors 10 +dither -combine -blur 0x1 """ & temp1 & """")
        ' The edge layer starts from a grey, median-filtered copy. The two 3x3 kernels measure
        ' horizontal and vertical gradients. Each result is squared by multiplying it with itself,
        ' the two are added, and the sum is thresholded at 80% into a black-and-white edge map.
        image_convert("( """ & Source_path & """ -colorspace gray -median 2 )" & _
                      " ( -clone 0 -bias 50%% -convolve ""-1,0,1,-1,0,1,-1,0,1"" -solarize 50%% )" & _
                      " ( -clone 0 -bias 50%% -convolve ""1,1,1,0,0,0,-1,-1,-1"" -solarize 50%% )" & _
                      " ( -clone 1 -clone 1 -compose multiply -composite -gamma 2 ) ( -clone 2 -clone 2 -compose multiply -composite -gamma 2 )" & _
                      " -delete 0-2 -compose plus -composite -threshold 80%% """ & temp2 & """")
        ' Multiply leaves the flat colours where the edge map is white and darkens them where it
        ' is black.
        image_convert("""" & temp1 & """ """ & temp2 & """ -compose multiply -composite """ & Destination_path & """")
    End Sub
    ''' <summary>
    ''' Rounds the corners of an image, leaving them transparent. When Source_path does not exist,
    ''' nothing happens.
    ''' </summary>
    Public Sub roundit_image(ByVal Source_path As String, ByVal Destination_path As String)
        Dim W As Integer
        Dim H As Integer
        Dim Rounded As Integer
        If System.IO.File.Exists(Source_path) Then
            ' The image is loaded only to read its size. Disposing it releases the lock FromFile
            ' holds on the file.
            With Form3.PictureBox1
                .Visible = False
                .SizeMode = PictureBoxSizeMode.AutoSize
                .Image = System.Drawing.Image.FromFile(Source_path)
                W = .Image.Width
                H = .Image.Height
                .Image.Dispose()
            End With
            ' arrondir 10 % de chaque coté
            Rounded = W * 10 / 100
            ' This draws a white rounded rectangle on a transparent W×H canvas. SrcIn then keeps
            ' the source only where that mask is opaque.
            image_convert(" " & _
                          "-size " & W & "x" & H & " xc:none " & _
                          "-fill white -draw ""roundRectangle 0, 0 " & W & ", " & H & " " & Rounded & ", " & Rounded & " """ & _
                          " """ & Source_path & """ " & _
                          "-compose SrcIn -composite " & _
                          """" & Destination_path & """")
        End If
    End Sub
    Public Sub Ombre_image(ByVal Source_path As String, ByVal Destination_path As String)
        ' The shadow is a black copy at 40% opacity, blurred with sigma 3 and offset 20 pixels
        ' right and down. +swap puts it beneath the original. -mosaic flattens both on white and
        ' enlarges the canvas to hold the offset.
        image_convert("""" & Source_path & """ " & _
                      "( +clone -background black -shadow 40x3+20+20 ) +swap -background white -mosaic """ & Destination_path & """")
    End Sub

    ''' <summary>
    ''' Converts between formats, with the output format taken from the destination extension.
    ''' </summary>
    Public Sub convertir(ByVal source As String, ByVal destination As String)
        ' InStr with CompareMethod.Text ignores case, so .GIF matches as well as .gif.
        If InStr(System.IO.Path.GetExtension(source), "gif", CompareMethod.Text) <> 0 Then
            If InStr(System.IO.Path.GetExtension(destination), "png", CompareMethod.Text) <> 0 Then
                ' For GIF to PNG, drawing with fill none makes the pixel at 0,0 transparent on the
                ' way.
                image_convert("""" & source & """ " & _
                              "-fill none -draw ""matte 0,0 point"" " & _
                              """" & destination & """")
            Else
                image_convert("""" & source & """ " & _
                              """" & destination & """")
            End If
        Else
            image_convert("""" & source & """ " & _
                          """" & destination & """")
        End If
    End Sub
    Public Sub convertir_AnimGIF(ByVal Repertoire As String, ByVal ext_img As String, ByVal delay As String)
        Try
            ' Date.Now becomes a string in the current culture's format. Removing spaces, slashes,
            ' backslashes and colons gives a file name without separators; its exact form depends
            ' on that culture.
            Dim fich As String = Date.Now
            fich = Replace(fich, " ", "")
            fich = Replace(fich, "\", "")
            fich = Replace(fich, "/", "")
            fich = Replace(fich, ":", "")
            fich = fich & ".gif"

            ' Repertoire must already end with a separator, since names are appended directly.
            ' convert expands the quoted wildcard itself. -delay is in hundredths of a second per
            ' frame, and -loop 0 repeats forever.
            image_convert("-delay " & delay & " -loop 0 """ & Repertoire & "*" & ext_img & """ """ & Repertoire & fich & """")
            ' Only .jpg files are removed, whatever ext_img is, and only once the GIF exists: a
            ' queued or failed conversion still needs its frames.
            If IO.File.Exists(Repertoire & fich) Then Effacer_repertoire(Repertoire, "*.jpg")
            ' Fich_Anim_Gif is set even when the GIF was not written, for example when the command
            ' was only queued.
            Fich_Anim_Gif = Repertoire & fich
        Catch exp As Exception
            MsgBox(exp.Message)
        End Try
    End Sub

    Public Sub Image_resize(ByVal Source_path As String, ByVal W As Integer, ByVal H As Integer, ByVal DestinationPath As String)

        ' -resize WxH fits the image inside the box and keeps its aspect ratio: 800x600 into
        ' 400x400 gives 400x300.
        image_convert("""" & Source_path & """ " & _
                      "-resize " & W & "x" & H & " """ & DestinationPath & """")
    End Sub
    Public Sub Image_crop(ByVal Source_path As String, ByVal W As Integer, ByVal H As Integer, ByVal DestinationPath As String)
        ' Cuts a W×H region around the centre. +repage drops the leftover canvas offset so viewers
        ' do not shift the output.
        image_convert("""" & Source_path & """ " & _
                      "-gravity Center -crop " & W & "x" & H & "+0+0 +repage """ & _
                      DestinationPath & """")
    End Sub
    ''' <summary>
    ''' Issues the same command as Image_resize.
    ''' </summary>
    Public Sub Image_size(ByVal Source_path As String, ByVal W As Integer, ByVal H As Integer, ByVal DestinationPath As String)
        image_convert("""" & Source_path & """ " & _
                      "-resize " & W & "x" & H & " """ & _
                      DestinationPath & """")
    End Sub

    ''' <summary>
    ''' Stretches an image to exactly Size, given as WxH, with GDI+ instead of ImageMagick. A Size
    ''' without an x makes valeurs(1) fail, and the error ends in a message box.
    ''' </summary>
    Private Sub Deformer_Image(ByVal FichierSource As String, ByVal Size As String, ByVal FichierDestination As String)
        Try
            With Form3.PictureBox1
                .Visible = False
                .SizeMode = PictureBoxSizeMode.AutoSize
                .Image = System.Drawing.Image.FromFile(FichierSource)
            End With
            Dim valeurs() As String = Split(Size, "x")
            Dim Firstwidth As Integer = CInt(valeurs(0))
            Dim FirstHeight As Integer = CInt(valeurs(1))

            Dim bmp As New System.Drawing.Bitmap(Form3.PictureBox1.Image)
            Dim bmpout As New System.Drawing.Bitmap(Firstwidth, FirstHeight)
            Dim g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(bmpout)
            ' Drawing into an explicit width and height ignores the aspect ratio: a 400x300 image
            ' drawn at 500x500 is stretched vertically.
            g.DrawImage(bmp, 0, 0, Firstwidth, FirstHeight)
            g.Dispose()

            With Form3.PictureBox2
                .Left = 5
                .Top = 5
                .SizeMode = PictureBoxSizeMode.StretchImage
                .Width = Firstwidth
                .Height = FirstHeight
                .Image = bmpout
                ' The output is always PNG, whatever extension FichierDestination has.
                .Image.Save(FichierDestination, System.Drawing.Imaging.ImageFormat.Png)
            End With
            bmp.Dispose()
            bmpout = Nothing
            ' Disposing both picture-box images releases the source file lock and the bitmap
            ' memory.
            With Form3.PictureBox1
                .Image.Dispose()
            End With
            With Form3.PictureBox2
                .Image.Dispose()
            End With
        Catch exp As Exception
            MsgBox(exp.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the image size as a WxH string, such as 1024x768, which is the form tag_image
    ''' splits. On failure it shows the error and returns Nothing.
    ''' </summary>
    Public Function Size_Image(ByVal FichierSource As String) As String
        Dim Firstwidth As Integer, FirstHeight As Integer
        Dim newdim As String
        Try
            'METTRE EN TAILLE IMAGE
            With Form3.PictureBox1
                .Visible = False
                .SizeMode = PictureBoxSizeMode.AutoSize
                .Image = System.Drawing.Image.FromFile(FichierSource)
            End With
            Firstwidth = Form3.PictureBox1.Image.Width
            FirstHeight = Form3.PictureBox1.Image.Height
            newdim = Firstwidth & "x" & FirstHeight
            With Form3.PictureBox1
                .Image.Dispose()
            End With
            Return newdim
        Catch exp As Exception
            MsgBox(exp.Message)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns newsize paired with a height that keeps the aspect ratio. For a 1600x1200 image and
    ''' newsize 800, the ratio is 1.333…, so the result is 800x600.
    ''' </summary>
    Public Function ReSize_Image(ByVal FichierSource As String, ByVal newsize As String) As String
        Dim Firstwidth As Integer, FirstHeight As Integer, newdim As String
        Dim ratio As Double
        Try
            With Form3.PictureBox1
                .Visible = False
                .SizeMode = PictureBoxSizeMode.AutoSize
                .Image = System.Drawing.Image.FromFile(FichierSource)
            End With
            ' AutoSize makes the control's size follow the loaded image, so the box size is read
            ' in place of the image's.
            Firstwidth = Form3.PictureBox1.Width
            FirstHeight = Form3.PictureBox1.Height
            ratio = Firstwidth / FirstHeight
            ' newsize is converted from string to number by the division. CInt rounds halves to
            ' even.
            newdim = newsize & "x" & CInt(newsize / ratio)

            With Form3.PictureBox1
                .Image.Dispose()
            End With
            Return newdim
        Catch exp As Exception
            MsgBox(exp.Message)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Scales the tag image relative to img_size, optionally fades it, then composites it onto
    ''' destination, overwriting that file. It works through fixed TAG1 files in the temp folder.
    ''' </summary>
    Public Sub tag_image(ByVal img_size As String, _
                         ByVal tag As String, ByVal tag_size As String, ByVal Gravity As String, _
                         ByVal source As String, ByVal destination As String, ByVal pos_X As Integer, ByVal pos_Y As Integer, ByVal num As Integer)
        Dim H As Integer, W As Integer
        Dim X As Integer, Y As Integer
        Dim newdim As Double
        Dim newdim_tag As String
        Dim dest_temp As String
        Dim dest_tag As String
        Dim extent_tag As String
        Dim extent_tag1 As String

        Dim img_temp_source As String
        Dim img_temp_destination As String
        Dim valeurs() As String
        Try
            ' A Nothing size, as Size_Image returns on failure, skips all work.
            If Not img_size = Nothing Then
                valeurs = Split(img_size, "x")
                W = CInt(valeurs(0))
                H = CInt(valeurs(1))
                'METTRE en taille de la tag
                W = W * tag_size / 100
                H = H * tag_size / 100
                newdim_tag = W & "x" & H
                dest_temp = Good_DIR(My.Computer.FileSystem.SpecialDirectories.Temp) & "TAG1.png"
                dest_tag = Good_DIR(My.Computer.FileSystem.SpecialDirectories.Temp) & "TAG2.png"

                ' Below 100%, ImageMagick fits the tag inside W×H and keeps its proportions. At
                ' 100% or more, Deformer_Image stretches it exactly and runs at once even in queue
                ' mode.
                If CInt(tag_size) < 100 Then
                    Image_resize(tag, W, H, dest_temp)
                Else
                    Deformer_Image(tag, W & "x" & H, dest_temp)
                End If

                'tansparence 
                If Transparence_filigrane > 1 Then

                    ' The intermediate names derive from dest_temp, giving TAG1_temp1.png and
                    ' TAG1_temp2.png.
                    img_temp_source = Good_DIR(IO.Path.GetDirectoryName(dest_temp)) & IO.Path.GetFileNameWithoutExtension(dest_temp) & "_temp1.png"
                    img_temp_destination = Good_DIR(IO.Path.GetDirectoryName(dest_temp)) & IO.Path.GetFileNameWithoutExtension(dest_temp) & "_temp2.png"

                    ' Fill none on the point at 0,0 makes that pixel transparent and forces an
                    ' alpha channel for the later steps.
                    image_convert("""" & dest_temp & """ " & _
                                  "-fill none -draw ""matte 0,0 point"" " & _
                                  """" & img_temp_source & """")
                    'change_color_image
                    If b_change_color = True Then
                        ' -fuzz 20% also makes colours within 20% of Color_RGB transparent.
                        ' Without this step, the next command reads _temp1 directly.
                        image_convert("-fuzz 20%% -transparent #" & Color_RGB & " """ & img_temp_source & """  """ & img_temp_destination & """")
                    Else
                        img_temp_destination = img_temp_source
                    End If

                    ' The alpha channel is divided by a factor that grows with
                    ' Transparence_filigrane: 6 divides it by 2, halving opacity, and values of 10
                    ' or more divide it by 6. The result overwrites dest_temp.
                    Select Case Transparence_filigrane
                        Case = 1
                            image_convert("""" & img_temp_destination & """ -channel Alpha -evaluate Divide 1 """ & dest_temp & """")
                        Case = 2
                            image_convert("""" & img_temp_destination & """ -channel Alpha -evaluate Divide 1.2 """ & dest_temp & """")
                        Case = 3
                            image_convert("""" & img_temp_destination & """ -channel Alpha -evaluate Divide 1.3 """ & dest_temp & """")
                        Case = 4
                            image_convert("""" & img_temp_destination & """ -channel Alpha -evaluate Divide 1.4 """ & dest_temp & """")
                        Case = 5
                            image_convert("""" & img_temp_destination & """ -channel Alpha -evaluate Divide 1.5 """ & dest_temp & """")
                        Case = 6
                            image_convert("""" & img_temp_destination & """ -channel Alpha -evaluate Divide 2 """ & dest_temp & """")
                        Case = 7
                            image_convert("""" & img_temp_destination & """ -channel Alpha -evaluate Divide 3 """ & dest_temp & """")
                        Case = 8
                            image_convert("""" & img_temp_destination & """ -channel Alpha -evaluate Divide 4 """ & dest_temp & """")
                        Case = 9
                            image_convert("""" & img_temp_destination & """ -channel Alpha -evaluate Divide 5 """ & dest_temp & """")
                        Case Else
                            image_convert("""" & img_temp_destination & """ -channel Alpha -evaluate Divide 6 """ & dest_temp & """")
                    End Select
                End If

                ' taille moindre
                If CInt(tag_size) < 100 Then
                    ' A smaller tag is placed by Gravity, offset by pos_X and pos_Y from that
                    ' anchor. For example, SouthEast with +10+10 puts it 10 pixels from the
                    ' bottom-right corner.
                    image_composite("""" & dest_temp & """ " & _
                                    """" & destination & """ " & _
                                    "-gravity " & Gravity & " " & _
                                    "-geometry +" & pos_X & "+" & pos_Y & " " & _
                                    """" & destination & """")
                Else
                    'meme taille
                    image_composite("""" & dest_temp & """ " & _
                                  "-gravity center " & _
                                  """" & destination & """ " & _
                                  """" & destination & """")
                End If
            End If
        Catch exp As Exception
            MsgBox(exp.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes a copy of Source_path turned 45 degrees into the Watermark folder and stores its path
    ''' in img_Logo_45.
    ''' </summary>
    Public Sub Rotate_image(ByVal Source_path As String)
        Try
            Dim rotate_angle As String
            ' ImageMagick treats positive angles as clockwise, so -45 turns the image
            ' counter-clockwise. The transparent background fills the corners the rotation
            ' exposes, and the canvas grows to fit.
            rotate_angle = "-rotate -" & "45"
            img_Logo_45 = Good_DIR(Good_DIR(My.Settings.OutputDir) & "Watermark") & IO.Path.GetFileNameWithoutExtension(Source_path) & "_45.png"
            ' The Watermark folder under My.Settings.OutputDir is passed to Creation_repertoire
            ' before convert writes there.
            Creation_repertoire(IO.Path.GetDirectoryName(img_Logo_45))

            image_convert("""" & Source_path & """ " & _
                          "-depth 8 -background transparent " & rotate_angle & " """ & img_Logo_45 & """")
        Catch exp As Exception
            MsgBox(exp.Message)
        End Try
    End Sub

End Module
