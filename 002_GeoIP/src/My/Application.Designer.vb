Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Function OnInitialize(commandLineArgs As System.Collections.ObjectModel.ReadOnlyCollection(Of String)) As Boolean
            ' Under Mono, a WCF call made on a thread that holds a WindowsFormsSynchronizationContext
            ' can wait for a callback that is posted to that same, blocked thread, until it times out.
            WindowsFormsSynchronizationContext.AutoInstall = False
            Return MyBase.OnInitialize(commandLineArgs)
        End Function

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.GeoIP.Form1
        End Sub
    End Class

End Namespace
