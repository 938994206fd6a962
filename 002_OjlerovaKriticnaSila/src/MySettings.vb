' MySettings exposes the application's typed settings, which are two database connection strings
' read through one shared instance. Each property reads its value by name from the
' ApplicationSettingsBase store. Because both settings are application-scoped, they are read-only
' at run time. The configuration file can override them, and the attribute defaults apply only
' when it has no entry.
<Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"), _
 Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
  Partial Friend NotInheritable Class MySettings
    Inherits Global.System.Configuration.ApplicationSettingsBase

    ''' <summary>
    ''' The instance is created once and wrapped by Synchronized, so the settings store can be used
    ''' from several threads through Default.
    ''' </summary>
    Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

    Public Shared ReadOnly Property [Default]() As MySettings
        Get
            Return defaultInstance
        End Get
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=D:\My Documents - glavni\Deo N Nj O P " & _
        "Q R S\Programi\Stabilnost i dinamika konstrukcija\OjlerovaKriticnaSila\bin\baze po" & _
        "dataka\materijal.mdb;Persist Security Info=False"), _
     Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString)> _
    Public ReadOnly Property ConnectionMaterijal() As String
        Get
            ' The key must match the setting's name exactly, and the stored object is cast to
            ' String.
            Return CType(Me("ConnectionMaterijal"), String)
        End Get
    End Property

    <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Configuration.DefaultSettingValueAttribute("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=.\bin\baze podataka\materijal.mdb;Pe" & _
        "rsist Security Info=True"), _
     Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString)> _
    Public ReadOnly Property Connection() As String
        Get
            ' This default uses a relative data source, so the database file is found from the
            ' process's working directory rather than from a fixed drive path.
            Return CType(Me("Connection"), String)
        End Get
    End Property
End Class
