' Stand-in for the data layer's generated settings that the setup lays down; the backtick marks the data folder.
Namespace My
    Partial Friend NotInheritable Class MySettings
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=.\SQLEXPRESS;AttachDbFilename=`HelpDesk.mdf;Integrated Security=True;User Instance=True")> _
        Public ReadOnly Property HelpDeskConnectionString() As String
            Get
                Return CType(Me("HelpDeskConnectionString"), String)
            End Get
        End Property
    End Class
End Namespace
