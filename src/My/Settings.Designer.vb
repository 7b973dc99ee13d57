Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' The program's user settings, with the defaults of a first start.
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
        ''' Mono writes a value that still stands at its default as empty, so each value is set
        ''' before saving.
        ''' </summary>
        Public Overrides Sub Save()
            For Each Value As Global.System.Configuration.SettingsPropertyValue In PropertyValues
                Me(Value.Name) = Value.PropertyValue
            Next
            MyBase.Save()
        End Sub

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                If Not addedHandler Then
                    addedHandler = True
                    AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("/dev/ttyUSB0")> _
        Public Property AFGComPort() As String
            Get
                Return CType(Me("AFGComPort"), String)
            End Get
            Set(ByVal value As String)
                Me("AFGComPort") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property AFGGPIBName() As String
            Get
                Return CType(Me("AFGGPIBName"), String)
            End Get
            Set(ByVal value As String)
                Me("AFGGPIBName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property AFGUSBName() As String
            Get
                Return CType(Me("AFGUSBName"), String)
            End Get
            Set(ByVal value As String)
                Me("AFGUSBName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ArbFileFolder() As String
            Get
                Return CType(Me("ArbFileFolder"), String)
            End Get
            Set(ByVal value As String)
                Me("ArbFileFolder") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("USB")> _
        Public Property SelectedInterface() As String
            Get
                Return CType(Me("SelectedInterface"), String)
            End Get
            Set(ByVal value As String)
                Me("SelectedInterface") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("AUTO")> _
        Public Property GDSPortName() As String
            Get
                Return CType(Me("GDSPortName"), String)
            End Get
            Set(ByVal value As String)
                Me("GDSPortName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property XGridlineAuto() As Boolean
            Get
                Return CType(Me("XGridlineAuto"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("XGridlineAuto") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property XGridlineVisible() As Boolean
            Get
                Return CType(Me("XGridlineVisible"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("XGridlineVisible") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property XSubGridlineVisible() As Boolean
            Get
                Return CType(Me("XSubGridlineVisible"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("XSubGridlineVisible") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("100000")> _
        Public Property XGridlineSpacing() As Double
            Get
                Return CType(Me("XGridlineSpacing"), Double)
            End Get
            Set(ByVal value As Double)
                Me("XGridlineSpacing") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("10000")> _
        Public Property XSubGridlineSpacing() As Double
            Get
                Return CType(Me("XSubGridlineSpacing"), Double)
            End Get
            Set(ByVal value As Double)
                Me("XSubGridlineSpacing") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property YGridlineAuto() As Boolean
            Get
                Return CType(Me("YGridlineAuto"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("YGridlineAuto") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property YGridlineVisible() As Boolean
            Get
                Return CType(Me("YGridlineVisible"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("YGridlineVisible") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property YSubGridlineVisible() As Boolean
            Get
                Return CType(Me("YSubGridlineVisible"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("YSubGridlineVisible") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0.2")> _
        Public Property YGridlineSpacing() As Double
            Get
                Return CType(Me("YGridlineSpacing"), Double)
            End Get
            Set(ByVal value As Double)
                Me("YGridlineSpacing") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0.02")> _
        Public Property YSubGridlineSpacing() As Double
            Get
                Return CType(Me("YSubGridlineSpacing"), Double)
            End Get
            Set(ByVal value As Double)
                Me("YSubGridlineSpacing") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("White")> _
        Public Property BackgroundColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("BackgroundColor"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("BackgroundColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Gray")> _
        Public Property PrimaryColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("PrimaryColor"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("PrimaryColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("LightGray")> _
        Public Property SecondaryColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("SecondaryColor"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("SecondaryColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("10")> _
        Public Property GPIBmsPerKB() As Double
            Get
                Return CType(Me("GPIBmsPerKB"), Double)
            End Get
            Set(ByVal value As Double)
                Me("GPIBmsPerKB") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("4096")> _
        Public Property SendSectionLength() As Long
            Get
                Return CType(Me("SendSectionLength"), Long)
            End Get
            Set(ByVal value As Long)
                Me("SendSectionLength") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("4096")> _
        Public Property StartupHLength() As Decimal
            Get
                Return CType(Me("StartupHLength"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("StartupHLength") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.ARBWaveform.My.MySettings
            Get
                Return Global.ARBWaveform.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
