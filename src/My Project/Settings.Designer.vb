Namespace My

    'The project's settings class. Form1 creates one; the program keeps its own settings in
    'nastaveni.dat, so no setting is declared here.
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
    End Class
End Namespace
