Imports System.Reflection
Imports System.Threading
Imports ImagesMixer

''' <summary>
''' Ouvre la fenêtre principale comme My.Application la montre (son instance par défaut, Load puis
''' Shown), exécute le test sur son thread, puis la ferme comme l'utilisateur.
''' </summary>
Module Fenetre

    Sub Executer(corps As Action(Of FormPrincipal), Optional preparer As Action = Nothing, Optional neuf As Boolean = True)
        Dim erreur As Exception = Nothing
        Dim t As New Thread(
            Sub()
                Try
                    ' Chaque test part des réglages par défaut, avec un dossier de sortie neuf,
                    ' sauf le démarrage suivant qui reprend les réglages enregistrés
                    If neuf Then
                        ImagesMixer.My.Settings.Reset()
                        ImagesMixer.My.Settings.OutputDir = Dossier_neuf()
                    End If
                    If preparer IsNot Nothing Then preparer()
                    Dim f As FormPrincipal = ImagesMixer.My.MyProject.Forms.FormPrincipal
                    f.Show()
                    Application.DoEvents()
                    corps(f)
                    If Not f.IsDisposed Then f.Close()
                Catch ex As Exception
                    erreur = ex
                End Try
            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        If erreur IsNot Nothing Then Throw New Exception(erreur.ToString())
    End Sub

    Function Dossier_neuf() As String
        Return IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
    End Function

    ''' <summary>Appelle une méthode privée de la fenêtre ou d'un module.</summary>
    Function Appeler(cible As Object, nom As String, ParamArray args() As Object) As Object
        Dim t As Type = If(TypeOf cible Is Type, CType(cible, Type), cible.GetType())
        Dim m = t.GetMethod(nom, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static)
        Return m.Invoke(If(TypeOf cible Is Type, Nothing, cible), args)
    End Function

    ''' <summary>
    ''' Répond aux prochaines fenêtres modales (questions, choix de dossier) comme le bouton qui rend ce
    ''' résultat : le résultat est posé et la fenêtre fermée.
    ''' </summary>
    Public Reponses As Integer

    Sub Repondre(resultat As DialogResult, Optional fois As Integer = 1)
        Dim minuteur As New Windows.Forms.Timer With {.Interval = 300}
        AddHandler minuteur.Tick,
            Sub()
                For Each fm As Form In Application.OpenForms
                    If fm.Modal Then
                        fois -= 1
                        Reponses += 1
                        If fois = 0 Then minuteur.Stop()
                        fm.DialogResult = resultat
                        fm.Close()
                        Return
                    End If
                Next
            End Sub
        minuteur.Start()
    End Sub

End Module

''' <summary>Images d'essai et attente de la fin d'un traitement lancé par la fenêtre.</summary>
Module Essais

    ''' <summary>Une image PNG transparente 300x200 et une JPG 400x300 dans un dossier neuf.</summary>
    Function Deux_images() As String()
        Dim dossier = Fenetre.Dossier_neuf()
        Dim png = IO.Path.Combine(dossier, "transparente.png")
        Dim jpg = IO.Path.Combine(dossier, "photo.jpg")
        Using b As New Bitmap(300, 200)
            Using g = Graphics.FromImage(b)
                g.FillEllipse(Brushes.Green, 50, 20, 200, 160)
            End Using
            b.Save(png, Imaging.ImageFormat.Png)
        End Using
        Using b As New Bitmap(400, 300)
            Using g = Graphics.FromImage(b)
                g.Clear(Color.SteelBlue)
            End Using
            b.Save(jpg, Imaging.ImageFormat.Jpeg)
        End Using
        Return {png, jpg}
    End Function

    ''' <summary>Pompe les messages jusqu'à ce que le minuteur de la file s'arrête.</summary>
    Sub Attendre_fin(f As FormPrincipal, Optional secondes As Integer = 120)
        Dim fin = Date.Now.AddSeconds(secondes)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop Until (Not f.Timer1.Enabled AndAlso ImagesMixer.ModulePrincipal.b_stop) OrElse Date.Now > fin
    End Sub

End Module
