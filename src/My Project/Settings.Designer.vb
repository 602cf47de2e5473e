Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

#Region "Fonctionnalité Enregistrement automatique My.Settings"
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property Affichage() As Integer
            Get
                Return CType(Me("Affichage"), Integer)
            End Get
            Set
                Me("Affichage") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Choix_lang() As String
            Get
                Return CType(Me("Choix_lang"), String)
            End Get
            Set
                Me("Choix_lang") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("6")>
        Public Property Profil() As Integer
            Get
                Return CType(Me("Profil"), Integer)
            End Get
            Set
                Me("Profil") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property b_convertir() As Boolean
            Get
                Return CType(Me("b_convertir"), Boolean)
            End Get
            Set
                Me("b_convertir") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property b_redimentionner() As Boolean
            Get
                Return CType(Me("b_redimentionner"), Boolean)
            End Get
            Set
                Me("b_redimentionner") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property b_renommer() As Boolean
            Get
                Return CType(Me("b_renommer"), Boolean)
            End Get
            Set
                Me("b_renommer") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property b_effect() As Boolean
            Get
                Return CType(Me("b_effect"), Boolean)
            End Get
            Set
                Me("b_effect") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property b_animGIF() As Boolean
            Get
                Return CType(Me("b_animGIF"), Boolean)
            End Get
            Set
                Me("b_animGIF") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property b_filigrane() As Boolean
            Get
                Return CType(Me("b_filigrane"), Boolean)
            End Get
            Set
                Me("b_filigrane") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property b_filigrane45() As Boolean
            Get
                Return CType(Me("b_filigrane45"), Boolean)
            End Get
            Set
                Me("b_filigrane45") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property b_proportions() As Boolean
            Get
                Return CType(Me("b_proportions"), Boolean)
            End Get
            Set
                Me("b_proportions") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property b_preview() As Boolean
            Get
                Return CType(Me("b_preview"), Boolean)
            End Get
            Set
                Me("b_preview") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property b_filtre() As Boolean
            Get
                Return CType(Me("b_filtre"), Boolean)
            End Get
            Set
                Me("b_filtre") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property b_gif_tranparence() As Boolean
            Get
                Return CType(Me("b_gif_tranparence"), Boolean)
            End Get
            Set
                Me("b_gif_tranparence") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("2")>
        Public Property cmb_convertir() As Integer
            Get
                Return CType(Me("cmb_convertir"), Integer)
            End Get
            Set
                Me("cmb_convertir") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("5")>
        Public Property cmb_effect() As Integer
            Get
                Return CType(Me("cmb_effect"), Integer)
            End Get
            Set
                Me("cmb_effect") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("7")>
        Public Property cmb_filigrane() As Integer
            Get
                Return CType(Me("cmb_filigrane"), Integer)
            End Get
            Set
                Me("cmb_filigrane") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("560")>
        Public Property val_redimentionner() As Integer
            Get
                Return CType(Me("val_redimentionner"), Integer)
            End Get
            Set
                Me("val_redimentionner") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Img_")>
        Public Property Img_Name() As String
            Get
                Return CType(Me("Img_Name"), String)
            End Get
            Set
                Me("Img_Name") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("3")>
        Public Property Img_digit_NB() As Integer
            Get
                Return CType(Me("Img_digit_NB"), Integer)
            End Get
            Set
                Me("Img_digit_NB") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public Property Img_digit_start() As Integer
            Get
                Return CType(Me("Img_digit_start"), Integer)
            End Get
            Set
                Me("Img_digit_start") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("150")>
        Public Property Temps_AnimGIF() As Integer
            Get
                Return CType(Me("Temps_AnimGIF"), Integer)
            End Get
            Set
                Me("Temps_AnimGIF") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("4")>
        Public Property Filigrane_Size() As Integer
            Get
                Return CType(Me("Filigrane_Size"), Integer)
            End Get
            Set
                Me("Filigrane_Size") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("4")>
        Public Property Transparence_filigrane() As Integer
            Get
                Return CType(Me("Transparence_filigrane"), Integer)
            End Get
            Set
                Me("Transparence_filigrane") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public Property Transparence_filtre() As Integer
            Get
                Return CType(Me("Transparence_filtre"), Integer)
            End Get
            Set
                Me("Transparence_filtre") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property img_Logo() As String
            Get
                Return CType(Me("img_Logo"), String)
            End Get
            Set
                Me("img_Logo") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property img_Logo_45() As String
            Get
                Return CType(Me("img_Logo_45"), String)
            End Get
            Set
                Me("img_Logo_45") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property img_Filtre() As String
            Get
                Return CType(Me("img_Filtre"), String)
            End Get
            Set
                Me("img_Filtre") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property PathWatermark() As String
            Get
                Return CType(Me("PathWatermark"), String)
            End Get
            Set
                Me("PathWatermark") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property IMG_folder() As String
            Get
                Return CType(Me("IMG_folder"), String)
            End Get
            Set
                Me("IMG_folder") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property OutputDir() As String
            Get
                Return CType(Me("OutputDir"), String)
            End Get
            Set
                Me("OutputDir") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Old_OutputDir() As String
            Get
                Return CType(Me("Old_OutputDir"), String)
            End Get
            Set
                Me("Old_OutputDir") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property Nb_Don() As Integer
            Get
                Return CType(Me("Nb_Don"), Integer)
            End Get
            Set
                Me("Nb_Don") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Filigrane_Texte() As String
            Get
                Return CType(Me("Filigrane_Texte"), String)
            End Get
            Set
                Me("Filigrane_Texte") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property Filigrane_Texte_mode() As Integer
            Get
                Return CType(Me("Filigrane_Texte_mode"), Integer)
            End Get
            Set
                Me("Filigrane_Texte_mode") = Value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.ImagesMixer.My.MySettings
            Get
                Return Global.ImagesMixer.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
