Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Upgrades the settings, saves the defaults on the first start (no font saved yet), and checks a
        ''' saved key again.
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Global.Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            SelfService.UpgradeSettings()
            If My.Settings.fontName = String.Empty Then SelfService.InitSettings()
            VerifyKey(My.Settings.key, licenseType)
        End Sub

    End Class

End Namespace
