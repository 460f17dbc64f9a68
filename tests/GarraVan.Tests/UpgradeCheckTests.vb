' Runs against one local update site that the class shares. ValidVersion reads the year's page
' from the site and compares it with the application's version; a page that cannot be read counts
' as valid. FileDownloader fetches a file from the same site, raising events for its size, growing
' byte counts and completion, or only failure for a missing file.
Imports GarraVan

Public Class UpgradeCheckTests
    Implements IClassFixture(Of UpdateSite)

    Private ReadOnly site As UpdateSite

    ''' <summary>
    ''' xUnit makes one UpdateSite for the class and hands it to each test instance.
    ''' </summary>
    Public Sub New(ByVal site As UpdateSite)
        Me.site = site
    End Sub

    <Theory>
    <InlineData("2.00", "1.00", False)>
    <InlineData("1 0 0", "1.00", True)>
    <InlineData(Nothing, "1.00", True)>
    Public Sub OnlyAHigherVersionOnTheSiteIsAnUpgrade(ByVal strPage As String, ByVal strAppVersion As String, ByVal blnValid As Boolean)
        ' Year code "1516" maps to the page ITR1516.htm; a Nothing case deletes it so the site
        ' answers with no page.
        Dim strFile As String = Path.Combine(site.Folder, "ITR1516.htm")
        If strPage Is Nothing Then File.Delete(strFile) Else File.WriteAllText(strFile, strPage)
        ' "2.00" against 1.00 gives False; "1 0 0" and a missing page both give True.
        Assert.Equal(blnValid, CommonModule.ValidVersion("1516", strAppVersion))
    End Sub

    <Fact>
    Public Sub FileDownloaderReportsSizeProgressAndEnd()
        Dim data(9999) As Byte
        ' Seed 1 gives the same 10000 bytes on every run.
        Call New Random(1).NextBytes(data)
        File.WriteAllBytes(Path.Combine(site.Folder, "downloads", "ITRUpgrade0910.exe"), data)
        Dim strTarget As String = Path.GetTempFileName()
        Dim colEvents As New List(Of String)
        Dim downloader As New FileDownloader
        AddHandler downloader.FileDownloadSizeObtained, Sub(size) colEvents.Add("size " & size)
        AddHandler downloader.AmountDownloadedChanged, Sub(bytes) colEvents.Add(CStr(bytes))
        AddHandler downloader.FileDownloadComplete, Sub() colEvents.Add("complete")
        AddHandler downloader.FileDownloadFailed, Sub(ex) colEvents.Add("failed")

        downloader.DownloadFileWithProgress("http://www.updates.example/downloads/ITRUpgrade0910.exe", strTarget)
        ' Events must arrive in order: size first, the full 10000 bytes second-last, then
        ' complete.
        Assert.Equal({"size 10000", "10000", "complete"}, {colEvents.First(), colEvents(colEvents.Count - 2), colEvents.Last()})
        Dim colProgress As List(Of Long) = colEvents.Skip(1).Take(colEvents.Count - 2).Select(Function(s) CLng(s)).ToList()
        ' Each progress count must be larger than the one before it.
        Assert.True(colProgress.Zip(colProgress.Skip(1), Function(a, b) a < b).All(Function(x) x))
        Assert.Equal(data, File.ReadAllBytes(strTarget))

        colEvents.Clear()
        ' A missing file raises only the failure event: no size, progress or complete.
        downloader.DownloadFileWithProgress("http://www.updates.example/downloads/Missing.exe", strTarget)
        Assert.Equal({"failed"}, colEvents)
        File.Delete(strTarget)

        ' 500 stays in bytes; 1536 / 1024 = 1.50 KB; 5 × 1024 × 1024 gives 5.00 MB.
        Assert.Equal({"500 bytes", "1.50 KB", "5.00 MB"}, {FileDownloader.FormatFileSize(500), FileDownloader.FormatFileSize(1536), FileDownloader.FormatFileSize(5 * 1024 * 1024)})
    End Sub
End Class
