Option Strict On
Option Explicit On


Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"),  _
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
            ' Mono writes a setting still at its default as empty and reads an empty text setting back
            ' as "" (a new document's fonts), so every value is set again to be written out.
            For Each value As Global.System.Configuration.SettingsPropertyValue In My.Settings.PropertyValues
                value.PropertyValue = value.PropertyValue
            Next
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
         Global.System.Configuration.DefaultSettingValueAttribute("MyDocuments")>  _
        Public Property DefaultDirectory() As String
            Get
                Return CType(Me("DefaultDirectory"),String)
            End Get
            Set
                Me("DefaultDirectory") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Word 2007 Document (*.docx)")>  _
        Public Property DefaultDocFormat() As String
            Get
                Return CType(Me("DefaultDocFormat"),String)
            End Get
            Set
                Me("DefaultDocFormat") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property FormMainTop() As Double
            Get
                Return CType(Me("FormMainTop"),Double)
            End Get
            Set
                Me("FormMainTop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property FormMainLeft() As Double
            Get
                Return CType(Me("FormMainLeft"),Double)
            End Get
            Set
                Me("FormMainLeft") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property FormMainWidth() As Double
            Get
                Return CType(Me("FormMainWidth"),Double)
            End Get
            Set
                Me("FormMainWidth") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property FormMainHeight() As Double
            Get
                Return CType(Me("FormMainHeight"),Double)
            End Get
            Set
                Me("FormMainHeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DevExpress Style")>  _
        Public Property DefaultSkin() As String
            Get
                Return CType(Me("DefaultSkin"),String)
            End Get
            Set
                Me("DefaultSkin") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Normal")>  _
        Public Property FormMainWindowState() As Global.System.Windows.Forms.FormWindowState
            Get
                Return CType(Me("FormMainWindowState"),Global.System.Windows.Forms.FormWindowState)
            End Get
            Set
                Me("FormMainWindowState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property ToolBarLocation() As Integer
            Get
                Return CType(Me("ToolBarLocation"),Integer)
            End Get
            Set
                Me("ToolBarLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SpellSelectedDictionary() As String
            Get
                Return CType(Me("SpellSelectedDictionary"),String)
            End Get
            Set
                Me("SpellSelectedDictionary") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property SpellIgnoreEmails() As Integer
            Get
                Return CType(Me("SpellIgnoreEmails"),Integer)
            End Get
            Set
                Me("SpellIgnoreEmails") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property SpellIgnoreMixedCaseWords() As Integer
            Get
                Return CType(Me("SpellIgnoreMixedCaseWords"),Integer)
            End Get
            Set
                Me("SpellIgnoreMixedCaseWords") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property SpellIgnoreRepeatedWords() As Integer
            Get
                Return CType(Me("SpellIgnoreRepeatedWords"),Integer)
            End Get
            Set
                Me("SpellIgnoreRepeatedWords") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property SpellIgnoreUpperCaseWords() As Integer
            Get
                Return CType(Me("SpellIgnoreUpperCaseWords"),Integer)
            End Get
            Set
                Me("SpellIgnoreUpperCaseWords") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property SpellIgnoreURLs() As Integer
            Get
                Return CType(Me("SpellIgnoreURLs"),Integer)
            End Get
            Set
                Me("SpellIgnoreURLs") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property SpellIgnoreWordsWithNumbers() As Integer
            Get
                Return CType(Me("SpellIgnoreWordsWithNumbers"),Integer)
            End Get
            Set
                Me("SpellIgnoreWordsWithNumbers") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SpellCheckAsYouType() As Boolean
            Get
                Return CType(Me("SpellCheckAsYouType"),Boolean)
            End Get
            Set
                Me("SpellCheckAsYouType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AskIfLowConfidence() As Boolean
            Get
                Return CType(Me("AskIfLowConfidence"),Boolean)
            End Get
            Set
                Me("AskIfLowConfidence") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property SaveReminderTime() As Integer
            Get
                Return CType(Me("SaveReminderTime"),Integer)
            End Get
            Set
                Me("SaveReminderTime") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property DefaultStyleSet() As Integer
            Get
                Return CType(Me("DefaultStyleSet"),Integer)
            End Get
            Set
                Me("DefaultStyleSet") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Calibri")>  _
        Public Property DefaultBodyFont() As String
            Get
                Return CType(Me("DefaultBodyFont"),String)
            End Get
            Set
                Me("DefaultBodyFont") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Cambria")>  _
        Public Property DefaultTitleFont() As String
            Get
                Return CType(Me("DefaultTitleFont"),String)
            End Get
            Set
                Me("DefaultTitleFont") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SaveReminderOn() As Boolean
            Get
                Return CType(Me("SaveReminderOn"),Boolean)
            End Get
            Set
                Me("SaveReminderOn") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property AutoSaveOn() As Boolean
            Get
                Return CType(Me("AutoSaveOn"),Boolean)
            End Get
            Set
                Me("AutoSaveOn") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property AutoSaveTime() As Integer
            Get
                Return CType(Me("AutoSaveTime"),Integer)
            End Get
            Set
                Me("AutoSaveTime") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property OptionCap() As Boolean
            Get
                Return CType(Me("OptionCap"),Boolean)
            End Get
            Set
                Me("OptionCap") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property OptionCurlyQuotes() As Boolean
            Get
                Return CType(Me("OptionCurlyQuotes"),Boolean)
            End Get
            Set
                Me("OptionCurlyQuotes") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property OptionTwoCaps() As Boolean
            Get
                Return CType(Me("OptionTwoCaps"),Boolean)
            End Get
            Set
                Me("OptionTwoCaps") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property OptionLinks() As Boolean
            Get
                Return CType(Me("OptionLinks"),Boolean)
            End Get
            Set
                Me("OptionLinks") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property OptionAutoReplace() As Boolean
            Get
                Return CType(Me("OptionAutoReplace"),Boolean)
            End Get
            Set
                Me("OptionAutoReplace") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Standard")>  _
        Public Property FeedbackSound() As String
            Get
                Return CType(Me("FeedbackSound"),String)
            End Get
            Set
                Me("FeedbackSound") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PlayFeedBack() As Boolean
            Get
                Return CType(Me("PlayFeedBack"),Boolean)
            End Get
            Set
                Me("PlayFeedBack") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property ConfidenceLevel() As Integer
            Get
                Return CType(Me("ConfidenceLevel"),Integer)
            End Get
            Set
                Me("ConfidenceLevel") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property BackupNo() As Integer
            Get
                Return CType(Me("BackupNo"),Integer)
            End Get
            Set
                Me("BackupNo") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowInitSpeech() As Boolean
            Get
                Return CType(Me("ShowInitSpeech"),Boolean)
            End Get
            Set
                Me("ShowInitSpeech") = value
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
        Friend ReadOnly Property Settings() As Global.JalleTix.My.MySettings
            Get
                Return Global.JalleTix.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
