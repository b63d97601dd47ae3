Public Class frmBerichtAlsExcelRendern

    ''' <summary>
    ''' Renders the entered report as Excel and saves the bytes to the entered file.
    ''' </summary>
    Private Sub btnRender_Click(sender As Object, e As EventArgs) Handles btnRender.Click

        'Den Mauszeiger ändern
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        'Den Webdienst starten und eine Sitzung anmelden
        Dim rs As New MeinBerichtsserver.ReportExecutionService()
        ' LoadReport must run before Render, which renders the report loaded on this proxy.


        'Den aktuellen Windowsbenutzer als Anmeldeinformation verwenden
        rs.Credentials = System.Net.CredentialCache.DefaultCredentials

        'Den Bericht laden
        rs.LoadReport(txtBerichtsName.Text, Nothing)

        'Den Bericht ausgeben
        Dim result As Byte() = rs.Render("EXCEL", "", "", "", "", Nothing, Nothing)

        'Die Ergebnisse in eine Datei ausgeben
        Using stream As System.IO.FileStream = System.IO.File.Create(txtAusgabedateiname.Text)
            ' File.Create overwrites an existing file.
            stream.Write(result, 0, result.Length)
        End Using

        'Den Mauszeiger zurücksetzen
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

    End Sub

End Class
