Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.BerichtRendern.frmBerichtAlsExcelRendern
        End Sub
    End Class

End Namespace
