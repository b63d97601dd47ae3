' Needs the report server stand-in (stubs/reportserver) at the address of My.Settings, and a
' display (xvfb-run).
Public Class RenderTests

    ''' <summary>
    ''' Passing Nothing keeps the form's default text in txtBerichtsName. The form is returned
    ''' undisposed, so the caller owns it, and anything thrown by the click handler reaches the
    ''' caller.
    ''' </summary>
    Private Shared Function ClickRender(report As String, outputFile As String) As frmBerichtAlsExcelRendern
        Dim form As New Global.BerichtRendern.frmBerichtAlsExcelRendern()
        form.Show()
        If report IsNot Nothing Then form.Controls("txtBerichtsName").Text = report
        form.Controls("txtAusgabedateiname").Text = outputFile
        CType(form.Controls("btnRender"), Button).PerformClick()
        Return form
    End Function

    <Xunit.Fact>
    Public Sub RenderingTheDefaultReportWritesItsRowsAsXls()
        ' GetTempFileName creates an empty file, so the test reads whatever the render step wrote
        ' to that path.
        Dim outputFile = System.IO.Path.GetTempFileName()

        ClickRender(Nothing, outputFile).Dispose()

        Dim rows As New List(Of String)
        ' CreateBinaryReader opens only the binary .xls format. Each row's cells are joined with
        ' commas in invariant culture, so numbers compare equal to the CSV text.
        Using reader = ExcelDataReader.ExcelReaderFactory.CreateBinaryReader(System.IO.File.OpenRead(outputFile))
            While reader.Read()
                rows.Add(String.Join(",", Enumerable.Range(0, reader.FieldCount).Select(Function(i) Convert.ToString(reader.GetValue(i), Globalization.CultureInfo.InvariantCulture))))
            End While
        End Using
        ' Climbs five directories from the test assembly's folder to reach the report data; the
        ' expected rows are the CSV file's lines, one per row.
        Xunit.Assert.Equal(System.IO.File.ReadAllLines(System.IO.Path.Combine(System.IO.Path.GetDirectoryName(GetType(RenderTests).Assembly.Location), "../../../../../stubs/reportserver/reports/AdventureWorks Sample Reports/Customers_Near_Stores.csv")), rows)
    End Sub

    <Xunit.Fact>
    Public Sub AnUnknownReportRaisesTheServersFault()
        ' Passes only if the SoapException escapes PerformClick, that is, if the click handler
        ' does not catch it; on this path the form is not disposed.
        Dim fault = Xunit.Assert.Throws(Of System.Web.Services.Protocols.SoapException)(Sub() ClickRender("/AdventureWorks Sample Reports/Unknown", System.IO.Path.GetTempFileName()))

        Xunit.Assert.Contains("cannot be found", fault.Message)
    End Sub

End Class
