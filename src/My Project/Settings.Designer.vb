Option Strict On
Option Explicit On

Namespace My

    'ユーザー設定（フォームのバインドと入力履歴）
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

#Region "My.Settings 自動保存機能"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
#If _MyType = "WindowsForms" Then
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
        Public Property stDirMasterCollection() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("stDirMasterCollection"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(value As Global.System.Collections.Specialized.StringCollection)
                Me("stDirMasterCollection") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute()> _
        Public Property stDirAppendCollection() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("stDirAppendCollection"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set(value As Global.System.Collections.Specialized.StringCollection)
                Me("stDirAppendCollection") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property DefCheck() As Boolean
            Get
                Return CType(Me("DefCheck"), Boolean)
            End Get
            Set(value As Boolean)
                Me("DefCheck") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property DefCheck3() As Boolean
            Get
                Return CType(Me("DefCheck3"), Boolean)
            End Get
            Set(value As Boolean)
                Me("DefCheck3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property DefCheck5() As Boolean
            Get
                Return CType(Me("DefCheck5"), Boolean)
            End Get
            Set(value As Boolean)
                Me("DefCheck5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property DefCheck9() As Boolean
            Get
                Return CType(Me("DefCheck9"), Boolean)
            End Get
            Set(value As Boolean)
                Me("DefCheck9") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property DefCheck10() As Boolean
            Get
                Return CType(Me("DefCheck10"), Boolean)
            End Get
            Set(value As Boolean)
                Me("DefCheck10") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property DefCheckExt() As Boolean
            Get
                Return CType(Me("DefCheckExt"), Boolean)
            End Get
            Set(value As Boolean)
                Me("DefCheckExt") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property DefcheckSub() As Boolean
            Get
                Return CType(Me("DefcheckSub"), Boolean)
            End Get
            Set(value As Boolean)
                Me("DefcheckSub") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property DefNum() As Decimal
            Get
                Return CType(Me("DefNum"), Decimal)
            End Get
            Set(value As Decimal)
                Me("DefNum") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0, 0")> _
        Public Property formMain() As Global.System.Drawing.Point
            Get
                Return CType(Me("formMain"), Global.System.Drawing.Point)
            End Get
            Set(value As Global.System.Drawing.Point)
                Me("formMain") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0, 0")> _
        Public Property formList() As Global.System.Drawing.Point
            Get
                Return CType(Me("formList"), Global.System.Drawing.Point)
            End Get
            Set(value As Global.System.Drawing.Point)
                Me("formList") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0, 0")> _
        Public Property formTree() As Global.System.Drawing.Point
            Get
                Return CType(Me("formTree"), Global.System.Drawing.Point)
            End Get
            Set(value As Global.System.Drawing.Point)
                Me("formTree") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.DupCheck.My.MySettings
            Get
                Return Global.DupCheck.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
