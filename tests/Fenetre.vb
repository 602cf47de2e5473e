Imports System.Reflection
Imports System.Threading
Imports ImagesMixer

''' <summary>
''' Ouvre la fenêtre principale comme My.Application la montre (son instance par défaut, Load puis
''' Shown), exécute le test sur son thread, puis la ferme comme l'utilisateur.
''' </summary>
Module Fenetre

    Sub Executer(corps As Action(Of FormPrincipal), Optional preparer As Action = Nothing)
        Dim erreur As Exception = Nothing
        Dim t As New Thread(
            Sub()
                Try
                    ' Chaque test part d'un premier démarrage
                    ImagesMixer.My.Settings.Reset()
                    If preparer IsNot Nothing Then preparer()
                    Dim f As FormPrincipal = ImagesMixer.My.MyProject.Forms.FormPrincipal
                    f.Show()
                    Application.DoEvents()
                    corps(f)
                    f.Close()
                Catch ex As Exception
                    erreur = ex
                End Try
            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        If erreur IsNot Nothing Then Throw New Exception(erreur.ToString())
    End Sub

    ''' <summary>Appelle une méthode privée de la fenêtre ou d'un module.</summary>
    Function Appeler(cible As Object, nom As String, ParamArray args() As Object) As Object
        Dim t As Type = If(TypeOf cible Is Type, CType(cible, Type), cible.GetType())
        Dim m = t.GetMethod(nom, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static)
        Return m.Invoke(If(TypeOf cible Is Type, Nothing, cible), args)
    End Function

    ''' <summary>
    ''' Répond à la prochaine fenêtre modale (question, choix de dossier) par le bouton qui rend ce
    ''' résultat, comme l'utilisateur qui clique.
    ''' </summary>
    Sub Repondre(resultat As DialogResult)
        Dim minuteur As New Windows.Forms.Timer With {.Interval = 300}
        AddHandler minuteur.Tick,
            Sub()
                For Each fm As Form In Application.OpenForms
                    If fm.Modal Then
                        Dim b = Bouton(fm, resultat)
                        If b IsNot Nothing Then
                            minuteur.Stop()
                            b.PerformClick()
                            Return
                        End If
                    End If
                Next
            End Sub
        minuteur.Start()
    End Sub

    Private Function Bouton(c As Control, resultat As DialogResult) As Button
        For Each e As Control In c.Controls
            If TypeOf e Is Button AndAlso CType(e, Button).DialogResult = resultat Then Return e
            Dim b = Bouton(e, resultat)
            If b IsNot Nothing Then Return b
        Next
        Return Nothing
    End Function

End Module
