Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' The user-scoped settings behind My.Settings, as Settings.settings lists them. They are saved
    ''' when the program shuts down while My.Application.SaveMySettingsOnExit is set.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Private Shared addedHandler As Boolean

        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub

        ''' <summary>
        ''' Mono's settings provider saves a setting still at its default as an empty value, which
        ''' reads back as Color.Empty. Assigning each value to itself makes it save the value.
        ''' </summary>
        Private Sub SaveEveryValue(ByVal sender As Global.System.Object, ByVal e As Global.System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each value As Global.System.Configuration.SettingsPropertyValue In Me.PropertyValues
                value.PropertyValue = value.PropertyValue
            Next
        End Sub

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                If Not addedHandler Then
                    AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                    addedHandler = True
                End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Red")> _
        Public Property Fullscreen_Draw_PenColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("Fullscreen_Draw_PenColor"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("Fullscreen_Draw_PenColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("White")> _
        Public Property Fullscreen_Draw_FillColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("Fullscreen_Draw_FillColor"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("Fullscreen_Draw_FillColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("2")> _
        Public Property Fullscreen_Draw_PenSize() As Single
            Get
                Return CType(Me("Fullscreen_Draw_PenSize"), Single)
            End Get
            Set(ByVal value As Single)
                Me("Fullscreen_Draw_PenSize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0, 0")> _
        Public Property userAdjustedProgramSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("userAdjustedProgramSize"), Global.System.Drawing.Size)
            End Get
            Set(ByVal value As Global.System.Drawing.Size)
                Me("userAdjustedProgramSize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("tsMnuSaveJpegGood")> _
        Public Property jpegQualitySetting() As String
            Get
                Return CType(Me("jpegQualitySetting"), String)
            End Get
            Set(ByVal value As String)
                Me("jpegQualitySetting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property Fullscreen_Draw_Style_Default() As Boolean
            Get
                Return CType(Me("Fullscreen_Draw_Style_Default"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Fullscreen_Draw_Style_Default") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property Fullscreen_Draw_Mode_Default() As Boolean
            Get
                Return CType(Me("Fullscreen_Draw_Mode_Default"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Fullscreen_Draw_Mode_Default") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property isProgramsFirstRun() As Boolean
            Get
                Return CType(Me("isProgramsFirstRun"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("isProgramsFirstRun") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property isSelectedAreaFirstRun() As Boolean
            Get
                Return CType(Me("isSelectedAreaFirstRun"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("isSelectedAreaFirstRun") = value
            End Set
        End Property
    End Class

    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.fenreMex.My.MySettings
            Get
                Return Global.fenreMex.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
