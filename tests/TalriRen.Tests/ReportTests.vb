''' <summary>
''' Tests of the Report dialog's saved output. Each test calls SaveReport, which lists two made-up
''' films, fills the shared Report dialog and clicks Save. The test then reads the file written into
''' the chosen folder and checks the markup or text of both films. Apart from the program-folder
''' case, each test gets a fresh temp folder, so files from other tests cannot satisfy its asserts.
''' </summary>
Public Class ReportTests
    Inherits MadeUpCollectionTests

    ''' <summary>
    ''' Fills the Report dialog as a user would and saves it into folder (no trailing separator).
    ''' </summary>
    Private Shared Sub SaveReport(ByVal folder As String, ByVal kind As String, ByVal ParamArray fields As String())
        MadeUpCollection.ListTwoFilms()
        ' The default instance is one per process, so this same dialog is shown and filled again
        ' on each call.
        Dim dialog As Report = AppForms.Forms.Report
        dialog.Show()
        dialog.TxtName.Text = "Films"
        dialog.TxtPath.Text = folder
        ' "Default" picks the default layout. Any other kind is custom: "Text" gives a text report
        ' and every other value gives HTML. Fields are only added for custom reports.
        If kind = "Default" Then
            dialog.RadDefault.Checked = True
        Else
            dialog.RadCustom.Checked = True
            If kind = "Text" Then dialog.RadText.Checked = True Else dialog.RadHtml.Checked = True
            dialog.LstReportFields.Items.AddRange(fields)
        End If
        ' The file is named from TxtName, so these tests expect Films.html or Films.txt.
        dialog.ButSave.PerformClick()
    End Sub

    <Fact>
    Public Sub DefaultReportTablesTheListedFilms()
        Dim folder As String = TestFolders.NewFolder()
        SaveReport(folder, "Default")
        Dim html As String = File.ReadAllText(Path.Combine(folder, "Films.html"))
        Assert.Contains("<div align=""center"">Harbour Lights</div>", html)
        Assert.Contains("<div align=""center"">A keeper finds a letter.</div>", html)
        Assert.Contains("<div align=""center"">Mystery</div>", html)
        Assert.Contains("<div align=""center"">6.9</div>", html)
        Assert.Contains("\Graphics\Lantern Bay\Lantern Bay.jpg", html)
    End Sub

    ''' <summary>
    ''' With no folder given, the default report goes into the program's folder.
    ''' </summary>
    <Fact>
    Public Sub DefaultReportWithoutAFolderGoesToTheProgramFolder()
        ' Application.StartupPath is outside the temp folders, so the Finally deletes the file to
        ' keep later tests and runs from reading it.
        Dim file As String = Path.Combine(Application.StartupPath, "Films.html")
        Try
            SaveReport("", "Default")
            Assert.Contains("Lantern Bay", IO.File.ReadAllText(file))
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub CustomHtmlReportHasTheChosenColumns()
        Dim folder As String = TestFolders.NewFolder()
        SaveReport(folder, "Html", "Name", "Director", "Year")
        Dim html As String = File.ReadAllText(Path.Combine(folder, "Films.html"))
        Assert.Contains("<span class=""style3"">Movie Name</span>", html)
        Assert.Contains("<span class=""style3"">Director</span>", html)
        ' Replacing LF with CRLF turns a CRLF into CR CR LF, and the second Replace collapses that
        ' back to CRLF. This lets the report match whichever line ending it was written with.
        Assert.Contains("<td><div align=""center"">Ida Crane</div></td>" & vbCrLf & "<td><div align=""center"">2004</div></td>", html.Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf))
        Assert.Contains("<div align=""center"">Gus Penn</div>", html)
        Assert.DoesNotContain("Plot", html)
    End Sub

    <Fact>
    Public Sub HtmlReportKeepsTheHeadersInTheGreyRow()
        Dim folder As String = TestFolders.NewFolder()
        SaveReport(folder, "Html", "Name", "Year")
        ' With CR removed, only LF remains, so the check matches either line ending.
        Dim html As String = File.ReadAllText(Path.Combine(folder, "Films.html")).Replace(vbCr, "")
        Assert.Contains("<tr bgcolor=""#999999"">" & vbLf & "<th", html)
    End Sub

    <Fact>
    Public Sub TextReportLinesUpTheFields()
        Dim folder As String = TestFolders.NewFolder()
        SaveReport(folder, "Text", "Name", "Cast", "Year")
        Dim lines As String() = File.ReadAllLines(Path.Combine(folder, "Films.txt"))
        ' Columns are padded to fixed widths of 45, 60 and 8, so "Name" fills 45 characters before
        ' "Cast" starts.
        Assert.Equal("Name".PadRight(45) & "Cast".PadRight(60) & "Year".PadRight(8), lines(0))
        Assert.Equal("Harbour Lights".PadRight(45) & "Ada Quill,Bo Lind,Cy Moor".PadRight(60) & "2004".PadRight(8), lines(1))
        Assert.Equal("Lantern Bay".PadRight(45) & "Dee Rowe,Eli Voss,Fay Hart".PadRight(60) & "2011".PadRight(8), lines(2))
    End Sub

    ''' <summary>
    ''' A report of covers alone is a gallery of large covers, one cell per film.
    ''' </summary>
    <Fact>
    Public Sub CoversAloneMakeAGallery()
        Dim folder As String = TestFolders.NewFolder()
        SaveReport(folder, "Html", "Cover")
        Dim html As String = File.ReadAllText(Path.Combine(folder, "Films.html"))
        ' A covers-only report shows each cover at 214 by 317.
        Assert.Contains("\Graphics\Harbour Lights\Harbour Lights.jpg"" width=""214"" height=""317""", html)
        Assert.Contains("\Graphics\Lantern Bay\Lantern Bay.jpg"" width=""214"" height=""317""", html)
        Assert.DoesNotContain("<th", html)
    End Sub

End Class
