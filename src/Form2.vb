Imports System.IO

Public Class Form2

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "ImagesMixer " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor

        ' Sits flush left and ends 10 pixels above the working area's bottom; e.g. area 1920x1040
        ' and FormPrincipal 800x600 give Top 430, Width 1110, Height 610.
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - FormPrincipal.Height - 10)
        Me.Left = 0
        Me.Width = (Screen.PrimaryScreen.WorkingArea.Width - FormPrincipal.Width - 10)
        Me.Height = (FormPrincipal.Height + 10)

        PictureBox_Gif.Width = Me.Width - 15
        PictureBox_Gif.Height = Me.Height - 60

        Me.Text = "ImagesMixer - ( " & lang(39) & " )"

        TSSL_Dir.Text = ""

    End Sub

    Private Sub Form2_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        PictureBox_Gif.Width = Me.Width - 15
        PictureBox_Gif.Height = Me.Height - 60

    End Sub

    Public Sub Afficher_image_reel(img As String)
        Try

            If File.Exists(img) Then

                ' Size_Image must return width and height joined by "x", e.g. "640x480" gives 640
                ' and 480; any other form throws and ends in the message box.
                Dim ds1() As String = Split(Size_Image(img), "x")
                Dim osx As Integer = CInt(ds1(0))
                Dim osy As Integer = CInt(ds1(1))

                Me.Text = "ImagesMixer - " & Path.GetFileName(img) & " (" & osx & "x" & osy & ")"

                TSSL_Dir.Text = Path.GetDirectoryName(img)

                WindowState = FormWindowState.Normal

                ' CST avec ImageMagick sur fichier GIF NE fonctionne PAS
                PictureBox_Gif.SizeMode = PictureBoxSizeMode.Zoom

                '' Choix de FROMSTREAM => fichier libéré directement : il est lu en mémoire, et ce flux reste ouvert
                '' tant que l'image (GIF animé compris) est affichée. L'image précédente est libérée une fois remplacée.
                Dim stream As MemoryStream = New MemoryStream(File.ReadAllBytes(img))
                Dim ancienne As Image = PictureBox_Gif.Image
                PictureBox_Gif.Image = Image.FromStream(stream)
                If ancienne IsNot Nothing Then ancienne.Dispose()

            Else
                Me.Text = "ImagesMixer - ( " & lang(39) & " )"
                ' A missing file keeps the previous picture and shows the path that failed.
                TSSL_Dir.Text = img
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Public Sub Afficher_image_GIF(img As String)
        Try

            If File.Exists(img) Then

                Dim ds1() As String = Split(Size_Image(img), "x")
                Dim osx As Integer = CInt(ds1(0))
                Dim osy As Integer = CInt(ds1(1))

                Me.Text = "ImagesMixer - " & Path.GetFileName(img) & " (" & osx & "x" & osy & ")"

                TSSL_Dir.Text = Path.GetDirectoryName(img)

                WindowState = FormWindowState.Normal

                PictureBox_Gif.SizeMode = PictureBoxSizeMode.Zoom

                ' Image.FromFile keeps the file locked until this image is disposed; the previous
                ' image is released once replaced.
                Dim ancienne As Image = PictureBox_Gif.Image
                PictureBox_Gif.Image = Image.FromFile(img)
                If ancienne IsNot Nothing Then ancienne.Dispose()

            Else
                Me.Text = "ImagesMixer - ( " & lang(39) & " )"
                TSSL_Dir.Text = img
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

End Class
