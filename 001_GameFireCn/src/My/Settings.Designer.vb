Option Strict On
Option Explicit On


Namespace My
	
	<Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
	 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "9.0.0.0"),  _
	 Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
	Partial Friend NotInheritable Class MySettings
		Inherits Global.System.Configuration.ApplicationSettingsBase
		
		Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)
		
#Region "My.Settings 自动保存功能"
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
		 Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
		Public Property Printer() As Boolean
			Get
				Return CType(Me("Printer"),Boolean)
			End Get
			Set
				Me("Printer") = value
			End Set
		End Property
		
		<Global.System.Configuration.UserScopedSettingAttribute(),  _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
		Public Property Scanner() As Boolean
			Get
				Return CType(Me("Scanner"),Boolean)
			End Get
			Set
				Me("Scanner") = value
			End Set
		End Property
		
		<Global.System.Configuration.UserScopedSettingAttribute(),  _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
		Public Property TabletPC() As Boolean
			Get
				Return CType(Me("TabletPC"),Boolean)
			End Get
			Set
				Me("TabletPC") = value
			End Set
		End Property
		
		<Global.System.Configuration.UserScopedSettingAttribute(),  _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
		Public Property Themes() As Boolean
			Get
				Return CType(Me("Themes"),Boolean)
			End Get
			Set
				Me("Themes") = value
			End Set
		End Property
		
		<Global.System.Configuration.UserScopedSettingAttribute(),  _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
		Public Property Aero() As Boolean
			Get
				Return CType(Me("Aero"),Boolean)
			End Get
			Set
				Me("Aero") = value
			End Set
		End Property
		
		<Global.System.Configuration.UserScopedSettingAttribute(),  _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
		Public Property NetShare() As Boolean
			Get
				Return CType(Me("NetShare"),Boolean)
			End Get
			Set
				Me("NetShare") = value
			End Set
		End Property
		
		<Global.System.Configuration.UserScopedSettingAttribute(),  _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
		Public Property WinSearch() As Boolean
			Get
				Return CType(Me("WinSearch"),Boolean)
			End Get
			Set
				Me("WinSearch") = value
			End Set
		End Property
		
		<Global.System.Configuration.UserScopedSettingAttribute(),  _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
		Public Property MediaCntr() As Boolean
			Get
				Return CType(Me("MediaCntr"),Boolean)
			End Get
			Set
				Me("MediaCntr") = value
			End Set
		End Property
		
		<Global.System.Configuration.UserScopedSettingAttribute(),  _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
		Public Property WinUpdate() As Boolean
			Get
				Return CType(Me("WinUpdate"),Boolean)
			End Get
			Set
				Me("WinUpdate") = value
			End Set
		End Property
		
		<Global.System.Configuration.UserScopedSettingAttribute(),  _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
		Public Property Defrag() As Boolean
			Get
				Return CType(Me("Defrag"),Boolean)
			End Get
			Set
				Me("Defrag") = value
			End Set
		End Property
		
		<Global.System.Configuration.UserScopedSettingAttribute(),  _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
		Public Property Diagnostics() As Boolean
			Get
				Return CType(Me("Diagnostics"),Boolean)
			End Get
			Set
				Me("Diagnostics") = value
			End Set
		End Property
		
		<Global.System.Configuration.UserScopedSettingAttribute(),  _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
		Public Property Other() As Boolean
			Get
				Return CType(Me("Other"),Boolean)
			End Get
			Set
				Me("Other") = value
			End Set
		End Property
		
		<Global.System.Configuration.UserScopedSettingAttribute(),  _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
		Public Property WinFirewall() As Boolean
			Get
				Return CType(Me("WinFirewall"),Boolean)
			End Get
			Set
				Me("WinFirewall") = value
			End Set
		End Property
		
		<Global.System.Configuration.UserScopedSettingAttribute(),  _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
		Public Property WinDefender() As Boolean
			Get
				Return CType(Me("WinDefender"),Boolean)
			End Get
			Set
				Me("WinDefender") = value
			End Set
		End Property
		
		<Global.System.Configuration.UserScopedSettingAttribute(),  _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
		Public Property MemDefrag() As Boolean
			Get
				Return CType(Me("MemDefrag"),Boolean)
			End Get
			Set
				Me("MemDefrag") = value
			End Set
		End Property
		
		<Global.System.Configuration.UserScopedSettingAttribute(),  _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
		Public Property AutoUpdate() As Boolean
			Get
				Return CType(Me("AutoUpdate"),Boolean)
			End Get
			Set
				Me("AutoUpdate") = value
			End Set
		End Property
		
		<Global.System.Configuration.UserScopedSettingAttribute(),  _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
		Public Property Minimize() As Boolean
			Get
				Return CType(Me("Minimize"),Boolean)
			End Get
			Set
				Me("Minimize") = value
			End Set
		End Property
		
		<Global.System.Configuration.UserScopedSettingAttribute(),  _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
		Public Property OpenMod() As Byte
			Get
				Return CType(Me("OpenMod"),Byte)
			End Get
			Set
				Me("OpenMod") = value
			End Set
		End Property
		
		<Global.System.Configuration.UserScopedSettingAttribute(),  _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
		Public Property TasksOptimize() As Boolean
			Get
				Return CType(Me("TasksOptimize"),Boolean)
			End Get
			Set
				Me("TasksOptimize") = value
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
		Friend ReadOnly Property Settings() As My.MySettings
			Get
				Return My.MySettings.Default
			End Get
		End Property
	End Module
End Namespace
