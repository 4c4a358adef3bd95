Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "11.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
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
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Nastavljen_Jezik() As String
            Get
                Return CType(Me("Nastavljen_Jezik"),String)
            End Get
            Set
                Me("Nastavljen_Jezik") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Nastavitve_Change_Wallpaper_Every() As Boolean
            Get
                Return CType(Me("Nastavitve_Change_Wallpaper_Every"),Boolean)
            End Get
            Set
                Me("Nastavitve_Change_Wallpaper_Every") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property Nastavitve_Change_Days() As Integer
            Get
                Return CType(Me("Nastavitve_Change_Days"),Integer)
            End Get
            Set
                Me("Nastavitve_Change_Days") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Nastavitve_Change_Hours() As Integer
            Get
                Return CType(Me("Nastavitve_Change_Hours"),Integer)
            End Get
            Set
                Me("Nastavitve_Change_Hours") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Nastavitve_Get_Images_from_Different_Res() As Boolean
            Get
                Return CType(Me("Nastavitve_Get_Images_from_Different_Res"),Boolean)
            End Get
            Set
                Me("Nastavitve_Get_Images_from_Different_Res") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Nastavitve_Get_Different_Res_Style() As Integer
            Get
                Return CType(Me("Nastavitve_Get_Different_Res_Style"),Integer)
            End Get
            Set
                Me("Nastavitve_Get_Different_Res_Style") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Nastavitve_Change_Desktop_Background_Color() As Boolean
            Get
                Return CType(Me("Nastavitve_Change_Desktop_Background_Color"),Boolean)
            End Get
            Set
                Me("Nastavitve_Change_Desktop_Background_Color") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Nastavitve_Change_Desktop_Back_Dominant() As Boolean
            Get
                Return CType(Me("Nastavitve_Change_Desktop_Back_Dominant"),Boolean)
            End Get
            Set
                Me("Nastavitve_Change_Desktop_Back_Dominant") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Nastavitve_Save_as_Jpeg() As Boolean
            Get
                Return CType(Me("Nastavitve_Save_as_Jpeg"),Boolean)
            End Get
            Set
                Me("Nastavitve_Save_as_Jpeg") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Nastavitve_Change_Minutes() As Integer
            Get
                Return CType(Me("Nastavitve_Change_Minutes"),Integer)
            End Get
            Set
                Me("Nastavitve_Change_Minutes") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Nastavitve_Change_Category_ID() As Decimal
            Get
                Return CType(Me("Nastavitve_Change_Category_ID"),Decimal)
            End Get
            Set
                Me("Nastavitve_Change_Category_ID") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Kiwi_Upgrade_Settings() As Boolean
            Get
                Return CType(Me("Kiwi_Upgrade_Settings"),Boolean)
            End Get
            Set
                Me("Kiwi_Upgrade_Settings") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("- All categories -")>  _
        Public Property Nastavitve_Change_Category_Name() As String
            Get
                Return CType(Me("Nastavitve_Change_Category_Name"),String)
            End Get
            Set
                Me("Nastavitve_Change_Category_Name") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Nastavitve_Save_Wallpapers() As Boolean
            Get
                Return CType(Me("Nastavitve_Save_Wallpapers"),Boolean)
            End Get
            Set
                Me("Nastavitve_Save_Wallpapers") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12/03/2012 10:20:00")>  _
        Public Property Avtomatika_Zadnja_Sprememba_Ozadja() As Date
            Get
                Return CType(Me("Avtomatika_Zadnja_Sprememba_Ozadja"),Date)
            End Get
            Set
                Me("Avtomatika_Zadnja_Sprememba_Ozadja") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Shrani_Sliko_Pot() As String
            Get
                Return CType(Me("Shrani_Sliko_Pot"),String)
            End Get
            Set
                Me("Shrani_Sliko_Pot") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.Kiwi_Random_Wallpaper.My.MySettings
            Get
                Return Global.Kiwi_Random_Wallpaper.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
