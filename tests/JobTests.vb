' Tests of the jobs in shared/JOBS.md, run through FormMain as the program joins it, against the
' stub update server (stubs/start.sh) and the card mounted at /mnt/card.
Imports System.IO.Compression
Imports System.Reflection

''' <summary>
''' Drives FormMain through its controls and private members, and checks what lands on the card and
''' what the form shows. A 50 ms timer answers each FormMessage dialog by recording its text and
''' clicking OK. Each test starts in a fresh temporary working directory, so settings.txt is absent
''' unless a test writes it, and with the card emptied down to a bare sys folder. Open must run
''' before Download or Raise, because it creates both the form and the closer, and Dispose stops
''' both. Download returns the one shared messages list, so assertions see every dialog of the test
''' so far, not only those of the last click.
''' </summary>
Public Class JobTests
    Implements IDisposable
    Const Card As String = "/mnt/card/"
    ''' <summary>
    ''' Climbs four folders from the test binary to the data the server answers from, so expected
    ''' bytes come from the very files that were served.
    ''' </summary>
    Shared ReadOnly Www As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/www/1click/v2/"))
    Const NewsLink As String = "https://www.updates.example/news/20261220.html"
    Const Done As String = "ファイルのダウンロードが完了しました。"
    Dim form As FormMain
    ''' <summary>Texts of the FormMessage dialogs, in order; each is closed with its OK button.</summary>
    Dim messages As New List(Of String)
    Dim WithEvents closer As Timer

    Sub New()
        ' A random temp folder as the working directory keeps one test's settings.txt and evil.zip
        ' from reaching the next test.
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        ' Only folders are deleted; files at the card's top level stay. sys is then recreated
        ' empty, so every test starts with it present.
        For Each d In Directory.GetDirectories(Card)
            Directory.Delete(d, True)
        Next
        Directory.CreateDirectory(Card & "sys")
    End Sub

    ''' <summary>Stops this test's dialog closer and form, so that the next test's closer reads the dialogs.</summary>
    Sub Dispose() Implements IDisposable.Dispose
        closer?.Dispose()
        form?.Dispose()
    End Sub

    Private Sub closer_Tick(sender As Object, e As EventArgs) Handles closer.Tick
        ' A WinForms timer ticks on this thread's message loop, so it fires while a modal dialog
        ' pumps messages. ToList copies the visible dialogs before PerformClick closes them and
        ' changes OpenForms.
        For Each f In Application.OpenForms.OfType(Of FormMessage)().Where(Function(m) m.Visible).ToList()
            messages.Add(f.LabelMessage.Text)
            f.ButtonOK.PerformClick()
        Next
    End Sub

    Private Sub Open()
        ' Made here, on the test's own thread, as the dialogs are.
        closer = New Timer With {.Interval = 50}
        closer.Start()
        form = New FormMain
        form.Show()
    End Sub

    ''' <summary>Calls a private or protected method, such as OnLeave, which raises the event as a user's action does.</summary>
    Private Function Raise(target As Object, method As String, ParamArray args() As Object) As Object
        ' Only non-public instance methods match these flags; a public method leaves GetMethod
        ' returning Nothing, and an overloaded name makes it throw.
        Return target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ''' <summary>Selects the tab, as only the shown tab's button can be clicked, then its product, and clicks its download button.</summary>
    Private Function Download(tab As Integer, product As String, Optional serial As String = "") As List(Of String)
        form.TabControl1.SelectedIndex = tab
        Dim products = {form.ComboBoxProduct1, form.ComboBoxProduct2, form.ComboBoxProduct3}
        Dim buttons = {form.ButtonDownload1, form.ButtonDownload2, form.ButtonDownload3}
        products(tab).SelectedItem = product
        ' The serial always goes into the first tab's box, and is cleared there when a tab 1 or 2
        ' download passes none.
        form.TextBoxSerial1.Text = serial
        buttons(tab).PerformClick()
        Return messages
    End Function

    <Fact>
    Sub StartListsEachTabsProductsAndRestoresSettings()
        File.WriteAllLines("settings.txt", {"Product:TN-G200", "Serial:1000003"})
        Open()
        Assert.Equal({"", "TN-G100", "TN-G200", "TN-G300"}, form.ComboBoxProduct1.Items.Cast(Of String))
        Assert.Equal({"", "TN-G100", "TN-G200", "TN-P50"}, form.ComboBoxProduct2.Items.Cast(Of String))
        Assert.Equal({"", "TN-G100", "TN-G300"}, form.ComboBoxProduct3.Items.Cast(Of String))
        Assert.Equal("TN-G200", form.ComboBoxProduct1.SelectedItem)
        Assert.Equal("1000003", form.TextBoxSerial1.Text)
        Assert.Equal(Card, form.ComboBoxDrive3.SelectedItem)
        Assert.Equal(File.ReadAllText(Www & "kiyaku_v2.txt"), form.TextBoxKiyaku2.Text)
    End Sub

    <Fact>
    Sub GpsDownloadExtractsTheZipOntoTheCard()
        Open()
        ' Serial 1000001 draws no notice, so the only dialog is the completion text.
        Assert.Equal({Done}, Download(0, "TN-G100", "1000001"))
        Assert.Equal(File.ReadAllBytes(Www & "data/gps/TN-G100/GPS/gps.dat"), File.ReadAllBytes(Card & "GPS/gps.dat"))
        Assert.False(File.Exists(Card & "download_data.zip"))
    End Sub

    <Fact>
    Sub GpsDownloadStopsOnSerialErrors()
        Open()
        Assert.Equal({"シリアルを入力してください。"}, Download(0, "TN-G100", ""))
        ' Last is used because messages keeps growing; the count of 3 below shows each serial
        ' error gave exactly one dialog.
        Assert.Equal("製品とシリアルが一致しません。", Download(0, "TN-G100", "9999999").Last)
        Assert.StartsWith("ご利用いただいております製品は、GPS更新データ", Download(0, "TN-G300", "1000004").Last)
        Assert.Equal(3, messages.Count)
        Assert.False(Directory.Exists(Card & "GPS"))
    End Sub

    <Fact>
    Sub GpsDownloadShowsTheRepairEndOfServiceAndRepairEndedNoticesAndGoesOn()
        Open()
        ' shown is the messages list itself, so shown.Clear also resets what the second download
        ' appends to, and shown(0) is then that run's first dialog.
        Dim shown = Download(0, "TN-G200", "1000003")
        Assert.StartsWith("ご利用いただいております製品は、レーダー無償対策修理", shown(0))
        Assert.Equal({"本機種は2027年3月末に更新サービス終了予定です。", Done}, shown.Skip(1))
        Assert.True(File.Exists(Card & "GPS/gps.dat"))
        shown.Clear()
        Download(0, "TN-G300", "1000005")
        Assert.StartsWith("ご利用中の機種は修理終了機種につき", shown(0))
        Assert.Equal({Done}, shown.Skip(1))
    End Sub

    <Fact>
    Sub PinfoDownloadLogsAndExtractsTheZip()
        Open()
        Assert.Equal({Done}, Download(1, "TN-P50"))
        Assert.True(File.Exists(Card & "PINFO/pinfo.dat"))
        ' Three folders up from 1click/v2 is where the server appends download_log.txt; the
        ' leading 2 is the action_type that the pinfo download posts.
        Assert.Equal("2,TN-P50", File.ReadAllLines(Path.Combine(Www, "../../../download_log.txt")).Last)
    End Sub

    <Fact>
    Sub SysDownloadTakesAZip()
        Open()
        Assert.Equal(Done, Download(2, "TN-G100").Last)
        Assert.True(File.Exists(Card & "sys/system.bin"))
    End Sub

    <Fact>
    Sub SysDownloadFetchesAFileListAndJoinsSplitParts()
        Open()
        Assert.Equal(Done, Download(2, "TN-G300").Last)
        ' Ordinal order matches the server's list order, so concatenating the parts in this order
        ' gives the joined file's expected bytes.
        Dim parts = Directory.GetFiles(Www & "data/sys/TN-G300/sys/map").OrderBy(Function(f) f, StringComparer.Ordinal)
        Assert.Equal(parts.SelectMany(Function(f) File.ReadAllBytes(f)), File.ReadAllBytes(Card & "sys/map/map.dat"))
        ' Only map.dat may remain in sys/map, which shows that no part files were left on the
        ' card.
        Assert.Equal({Card & "sys/map/map.dat"}, Directory.GetFiles(Card & "sys/map"))
        Assert.Equal(File.ReadAllBytes(Www & "data/sys/TN-G300/sys/system.bin"), File.ReadAllBytes(Card & "sys/system.bin"))
        File.Delete(Card & "sys/system.bin")
        ' A folder named system.bin makes writing that file fail, which brings up the failure
        ' dialog.
        Directory.CreateDirectory(Card & "sys/system.bin")
        Assert.StartsWith("ファイルのダウンロードに失敗しました。", Download(2, "TN-G300").Last)
        ' After the failure the form must hold no PictureBox other than PictureBox1.
        Assert.Equal({form.PictureBox1}, form.Controls.OfType(Of PictureBox))
    End Sub

    <Fact>
    Sub EachDownloadAsksForAProductAndADrive()
        Open()
        Dim drives = {form.ComboBoxDrive1, form.ComboBoxDrive2, form.ComboBoxDrive3}
        For index = 0 To 2
            ' With an empty product the form asks for one; the next call clears the drive and has
            ' a product, so it asks for the drive.
            Download(index, "")
            drives(index).SelectedIndex = -1
            Download(index, "TN-G100")
        Next
        Dim asks = {"機種を選択してください。", "ドライブを選択してください。"}
        ' Notices starting with "・" are filtered out, since selecting tab 2 shows one of them.
        Assert.Equal(asks.Concat(asks).Concat(asks), messages.Where(Function(m) Not m.StartsWith("・")))
    End Sub

    <Fact>
    Sub ZipEntriesOutsideTheCardAreSkippedAndAFailureIsShown()
        Dim zip = Path.GetFullPath("evil.zip")
        Using archive = ZipFile.Open(zip, ZipArchiveMode.Create)
            archive.CreateEntry("GPS/in.dat")
            ' Relative to the card /mnt/card/, this entry resolves to /mnt/outside.dat.
            archive.CreateEntry("../outside.dat")
        End Using
        ' Removes any file left by an earlier run, so the assertion below only reflects this run.
        File.Delete("/mnt/outside.dat")
        Open()
        Dim downloadZip = Sub(url As String) Raise(form, "downloadZip", url, form.TabPage1, Card)
        downloadZip(New Uri(zip).AbsoluteUri)
        Assert.True(File.Exists(Card & "GPS/in.dat"))
        Assert.False(File.Exists("/mnt/outside.dat"))
        ' The server answers 404 for a zip it does not have, so this second call must show the
        ' failure text after the first call's Done.
        downloadZip("https://updates.example/1click/v2/data/gps/none.zip")
        Assert.Equal(Done, messages(0))
        Assert.StartsWith("ファイルのダウンロードに失敗しました。", messages(1))
    End Sub

    <Fact>
    Sub SettingsAreSavedAndReadAtTheNextStart()
        Open()
        form.ComboBoxProduct2.SelectedItem = "TN-P50"
        form.ComboBoxProduct3.SelectedIndex = 0
        form.TextBoxSerial1.Text = "1000002"
        ' Leaving the serial box saves settings.txt. Dispose and Open then build a new form, which
        ' reads the file again.
        Raise(form.TextBoxSerial1, "OnLeave", EventArgs.Empty)
        Assert.Equal({"Product:TN-P50", "Serial:1000002"}, File.ReadAllLines("settings.txt"))
        Dispose()
        Open()
        Assert.Equal("TN-P50", form.settings("Product"))
        Assert.Equal("1000002", form.TextBoxSerial1.Text)
    End Sub

    <Fact>
    Sub LeavingATabCopiesTheProductWhereListedAndTheDrive()
        Open()
        form.ComboBoxProduct2.SelectedItem = "TN-P50"
        form.ComboBoxDrive2.SelectedIndex = 0
        ' TN-P50 is not listed on tabs 1 and 3, so they get "", while the drive index is copied.
        ' TN-G300 below is listed on tab 1 but not on tab 2.
        Raise(form.TabPage2, "OnLeave", EventArgs.Empty)
        Assert.Equal("", form.ComboBoxProduct1.SelectedItem)
        Assert.Equal("", form.ComboBoxProduct3.SelectedItem)
        Assert.Equal(0, form.ComboBoxDrive3.SelectedIndex)
        form.ComboBoxProduct3.SelectedItem = "TN-G300"
        Raise(form.TabPage3, "OnLeave", EventArgs.Empty)
        Assert.Equal("TN-G300", form.ComboBoxProduct1.SelectedItem)
        Assert.Equal("", form.ComboBoxProduct2.SelectedItem)
    End Sub

    <Fact>
    Sub SelectingTheSysTabShowsItsNotice()
        Open()
        ' Selecting the sys tab alone shows exactly one notice.
        form.TabControl1.SelectedIndex = 2
        Assert.Equal(1, messages.Count)
        Assert.StartsWith("・GPSデータ・公開取締データのダウンロードを行う際にsysデータのダウンロードは必要ありません。", messages(0))
    End Sub

    ''' <summary>Raises the event of a handler that ends in Process.Start; this Mono throws there (shared/HOST.md).</summary>
    Private Function OpenedInBrowser(target As Object, method As String, e As EventArgs) As String
        ' Reflection wraps the handler's Win32Exception in TargetInvocationException. The returned
        ' stack trace shows which method reached Process.Start.
        Dim thrown = Assert.Throws(Of TargetInvocationException)(Sub() Raise(target, method, e))
        Assert.IsType(Of ComponentModel.Win32Exception)(thrown.InnerException)
        Return thrown.InnerException.StackTrace
    End Function

    <Fact>
    Sub AboutLinksOpenTheFetchedTextsInTheBrowser()
        Open()
        ' Reads the private appCommon field to compare the texts init fetched with the served
        ' about files, in serial, pinfo, sys order.
        Dim fetched = CType(GetType(FormMain).GetField("appCommon", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), Common)
        Assert.Equal({"serial", "pinfo", "sys"}.Select(Function(name) File.ReadAllText(Www & "about_" & name & "_v2.txt")),
                     {fetched.url_abount_serial_content, fetched.url_abount_pinfo_content, fetched.url_abount_sys_content})
        For Each link In {form.LinkLabelAbountSerial1, form.LinkLabelAbountPinfo2, form.LinkLabelAbountSys3}
            Assert.Contains("Common.clickLink", OpenedInBrowser(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0))))
        Next
    End Sub

    <Fact>
    Sub NewsLinksOpenInTheBrowserAndTheBlankPageLoads()
        Open()
        ' Mono's WebBrowser keeps no DocumentText, so the HTML that init gives the panes is made again here.
        Dim news = Raise(form, "makeNews", New Common().getCsv("https://updates.example/1click/v2/news_v2.csv"))
        Assert.Contains("<span>2026/12/20</span>　<a href='" & NewsLink & "'>GPSデータを更新しました。</a><br>", news)
        Assert.Contains("<span>2026/12/01</span>　公開取締データを更新しました。<br>", news)
        For Each pane In {form.WebBrowserNews1, form.WebBrowserNews2, form.WebBrowserNews3}
            Dim blank As New WebBrowserNavigatingEventArgs(New Uri("about:blank"), "")
            ' about:blank must not be cancelled, while a news link must reach Process.Start from a
            ' method whose name contains _Navigating.
            Raise(pane, "OnNavigating", blank)
            Assert.False(blank.Cancel)
            Assert.Contains("_Navigating", OpenedInBrowser(pane, "OnNavigating", New WebBrowserNavigatingEventArgs(New Uri(NewsLink), "")))
        Next
    End Sub
End Class
