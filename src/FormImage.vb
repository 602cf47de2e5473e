Public Class FormImage
    ' Formulaire caché : ses PictureBox servent à lire et à déformer les images (Size_Image, Deformer_Image).
End Class
