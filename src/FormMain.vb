' Main window of a three-tab tool that downloads data onto a memory card drive. On load it reads
' the saved product and serial from settings.txt and fetches the product CSV, the terms text, the
' news CSV and the link texts from the server. It then fills each tab's product and drive lists.
' Each download button checks the selections, finds the product's row in main_csv and takes column
' 1, 2 or 3 as the URL: the GPS tab first checks the serial with the server, and the other two
' first post a log entry. The chosen product is shared through the settings dictionary, which is
' saved on each change, and each tab's Leave handler copies the product and drive choices to the
' other two tabs.
Imports System.IO
Imports System.Net
Imports System.IO.Compression

Public Class FormMain
    ''' <summary>
    ''' Used for the CSV and text fetches; it also holds the about-link texts that init stores and
    ''' the LinkLabel handlers pass to clickLink.
    ''' </summary>
    Dim appCommon As New Common
    ''' <summary>
    ''' One row per product: column 0 is the name, columns 1 to 3 are the download URLs for the
    ''' three tabs, column 6 is end-of-service text and column 13, when nonempty, triggers the
    ''' repair-ended warning.
    ''' </summary>
    Dim main_csv(,) As String
    ''' <summary>
    ''' A single instance is reused for every message, so each showMessage call replaces the
    ''' previous text.
    ''' </summary>
    Dim FormMessage As New FormMessage

    ''' <summary>
    ''' Keys "Product" and "Serial", read and written as key:value lines in settings.txt.
    ''' </summary>
    Public settings As New Dictionary(Of String, String)

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        init()
    End Sub

    Private Sub init()

        ' Must run before lines that read settings("Product") and settings("Serial"), because the
        ' Dictionary indexer throws if a key is absent.
        loadFile()

        ' タブのアイテムサイズを変更
        TabControl1.ItemSize = New Size(CInt(Me.Width / 3 - 10), 40)
        TabIndex = TabControl1.SelectedIndex

        main_csv = appCommon.getCsv("https://updates.example/1click/v2/product_v2.csv")

        ' The third argument is the main_csv column that must be nonempty for a product to be
        ' listed, so each tab offers only models that have a URL for its data kind.
        makeProduct(main_csv, ComboBoxProduct1, 1)
        makeProduct(main_csv, ComboBoxProduct2, 2)
        makeProduct(main_csv, ComboBoxProduct3, 3)

        ComboBoxProduct1.SelectedItem = settings("Product")
        TextBoxSerial1.Text = settings("Serial")

        ' Each call lists the same drives in the same order, which the tab Leave handlers rely on
        ' when they copy SelectedIndex.
        makeDrive(ComboBoxDrive1)
        makeDrive(ComboBoxDrive2)
        makeDrive(ComboBoxDrive3)

        Dim url_kiyaku = "https://updates.example/1click/v2/kiyaku_v2.txt"
        TextBoxKiyaku1.Text = appCommon.getText(url_kiyaku)
        TextBoxKiyaku2.Text = appCommon.getText(url_kiyaku)
        TextBoxKiyaku3.Text = appCommon.getText(url_kiyaku)

        Dim csvNews = appCommon.getCsv("https://updates.example/1click/v2/news_v2.csv")
        ' お知らせ作成
        WebBrowserNews1.DocumentText = makeNews(csvNews)
        WebBrowserNews2.DocumentText = makeNews(csvNews)
        WebBrowserNews3.DocumentText = makeNews(csvNews)

        ' リンク事前情報取得
        appCommon.url_abount_pinfo_content = appCommon.getText("https://updates.example/1click/v2/about_pinfo_v2.txt")
        appCommon.url_abount_sys_content = appCommon.getText("https://updates.example/1click/v2/about_sys_v2.txt")
        appCommon.url_abount_serial_content = appCommon.getText("https://updates.example/1click/v2/about_serial_v2.txt")
    End Sub

    ''' <summary>
    ''' シリアルチェック
    ''' </summary>
    Private Function checkSerial()
        ' Only the first tab's product and serial are used, since only downloadGps calls this
        ' check.
        Dim product As String = ComboBoxProduct1.SelectedItem
        Dim serial = TextBoxSerial1.Text

        Dim url = "https://updates.example/1click/v2/api/check_serial.php"
        ' action_type 1 marks the serial check; sendLog posts 2 or 3 to a different endpoint.
        Dim postData As String = "action_type=" & 1 & "&product=" & product & "&serial=" & serial

        Dim req As System.Net.WebRequest = System.Net.WebRequest.Create(url)
        req.Method = "POST"
        req.ContentType = "application/x-www-form-urlencoded"
        Dim reqStrm As System.IO.Stream = req.GetRequestStream()
        Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(postData)
        reqStrm.Write(data, 0, data.Length)
        reqStrm.Close()

        ' The reply body is a bare status code that the Select Case below compares as a string.
        Dim res = req.GetResponse().GetResponseStream()
        Dim result As String = New StreamReader(res).ReadToEnd()
        res.Close()


        Dim message = ""
        Dim bContinue As Boolean

        ' Codes 0, 1 and 101 let the download continue (101 also shows a repair notice), and 500
        ' to 504 stop it. Any other reply leaves message empty and bContinue False, so the
        ' download stops with no message.
        Select Case result
            Case "0", "1"
                message = ""
                bContinue = True
            Case "101"
                message = "ご利用いただいております製品は、レーダー無償対策修理が実施されていない可能性がございます。" + vbNewLine +
                            "無償対策修理の実施にご協力をお願いします。" + vbNewLine +
                            "詳細はこちら" + vbNewLine +
                            "https://www.updates.example/0_etc/etc/20210801.html"
                bContinue = True
            Case "500"
                message = "該当機種のデータがありません。"
                bContinue = False
            Case "501"
                message = "シリアルを入力してください。"
                bContinue = False
            Case "502"
                message = "ご利用いただいております製品は、GPS更新データをご利用いただけません。" + vbNewLine +
                            "ご利用に際し無償対策修理が必要となります。" + vbNewLine +
                            "詳細はこちら" + vbNewLine +
                            "https://www.updates.example/0_etc/etc/20210801.html"
                bContinue = False
            Case "503", "504"
                message = "製品とシリアルが一致しません。"
                bContinue = False
        End Select

        If Not (message = "") Then
            showMessage(message)
        End If

        ' Looked up only to show the end-of-service and repair-ended notices, which appear after
        ' any status message and only when the check passed.
        Dim i As Integer = serchCsvIndex(main_csv, ComboBoxProduct1.SelectedItem)
        If bContinue Then
            If Not (main_csv(i, 6) = "") Then
                showMessage("本機種は" & main_csv(i, 6) & "に更新サービス終了予定です。")
            End If
            If Not (main_csv(i, 13) = "") Then
                message = "ご利用中の機種は修理終了機種につき、データ更新作業中に不具合が発生した場合、補修用部品や調整用機材の入手、性能の保証等の事情から修理対応をお受けすることができません。ご了承の上、作業をお願い致します。"
                showMessage(message)
            End If
        End If

        ' No return type is declared, so the result is an Object holding the Boolean, which
        ' downloadGps compares with True.
        checkSerial = bContinue
    End Function

    ''' <summary>
    ''' Posts the action type and product as a usage record and reads the reply without using it. It
    ''' runs before the download, so an exception from the request ends the click before any file is
    ''' fetched.
    ''' </summary>
    Private Sub sendLog(ByVal action_type As String, ByVal product As String)
        Dim url = "https://updates.example/1click/v2/api/download.php"
        Dim postData As String = "action_type=" & action_type & "&product=" & product

        Dim req As System.Net.WebRequest = System.Net.WebRequest.Create(url)
        req.Method = "POST"
        req.ContentType = "application/x-www-form-urlencoded"
        Dim reqStrm As System.IO.Stream = req.GetRequestStream()
        Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(postData)
        reqStrm.Write(data, 0, data.Length)
        reqStrm.Close()

        Dim res = req.GetResponse().GetResponseStream()
        Dim result As String = New StreamReader(res).ReadToEnd()
        res.Close()
    End Sub

    ''' <summary>
    ''' 機種名からcsvのindexを取得
    ''' </summary>
    Private Function serchCsvIndex(ByVal csv(,) As String, ByVal product As String)
        ' Linear scan of column 0 for the first exact match. When no row matches, the False return
        ' becomes 0 once it is assigned to an Integer, so callers get row 0.
        For i = 0 To csv.GetLength(0) - 1
            If csv(i, 0) = product Then
                serchCsvIndex = i
                Exit Function
            End If
        Next
        serchCsvIndex = False
    End Function

    ''' <summary>
    ''' GPSダウンロード
    ''' </summary>
    Private Sub downloadGps()
        ' The blank first item added by makeProduct means nothing is chosen; a Nothing selection
        ' also compares equal to "".
        If ComboBoxProduct1.SelectedItem = "" Then
            showMessage("機種を選択してください。")
            Exit Sub
        End If
        If ComboBoxDrive1.SelectedItem = "" Then
            showMessage("ドライブを選択してください。")
            Exit Sub
        End If
        ' Runs after the selection checks, so the server is never asked about a blank product.
        If checkSerial() <> True Then
            Exit Sub
        End If

        Dim i As Integer = serchCsvIndex(main_csv, ComboBoxProduct1.SelectedItem)
        Dim url = main_csv(i, 1)

        downloadZip(url, TabPage1, ComboBoxDrive1.SelectedItem)
    End Sub

    ''' <summary>
    ''' 公開データダウンロード
    ''' </summary>
    Private Sub downloadPinfo()
        If ComboBoxProduct2.SelectedItem = "" Then
            showMessage("機種を選択してください。")
            Exit Sub
        End If
        If ComboBoxDrive2.SelectedItem = "" Then
            showMessage("ドライブを選択してください。")
            Exit Sub
        End If

        ' Action type 2 logs a download of public enforcement data.
        sendLog(2, ComboBoxProduct2.SelectedItem)

        Dim i As Integer = serchCsvIndex(main_csv, ComboBoxProduct2.SelectedItem)
        Dim url = main_csv(i, 2)

        downloadZip(url, TabPage2, ComboBoxDrive2.SelectedItem)
    End Sub

    ''' <summary>
    ''' sysデータダウンロード
    ''' </summary>
    Private Sub downloadSys()
        If ComboBoxProduct3.SelectedItem = "" Then
            showMessage("機種を選択してください。")
            Exit Sub
        End If
        If ComboBoxDrive3.SelectedItem = "" Then
            showMessage("ドライブを選択してください。")
            Exit Sub
        End If

        sendLog(3, ComboBoxProduct3.SelectedItem)

        Dim i As Integer = serchCsvIndex(main_csv, ComboBoxProduct3.SelectedItem)
        Dim url = main_csv(i, 3)

        ' InStrRev finds ".zip" anywhere in the URL, not only at its end, so a URL such as
        ' "data.zip?v=2" also takes the zip path.
        If InStrRev(url, ".zip") > 0 Then
            'zipダウンロードの場合
            downloadZip(url, TabPage3, ComboBoxDrive3.SelectedItem)
        Else
            'listCSVの場合
            downloadListCsv(url, TabPage3)
        End If
    End Sub

    ''' <summary>
    ''' ファイルリストcsvを利用したダウンロード処理
    '''     GPSデータ・データベースデータ保存時は
    '''     ディレクトリ・ファイル名・ファイルの位置を管理したcsvを設置し
    '''     サーバーからダウンロードするファイルのurlを読み込み
    '''
    '''     分割ファイルの場合
    '''       あらかじめ  xxx.tmpN(Nはint)という命名で保存しておき
    '''       すべてのファイルがダウンロード後、xxx.tmpNを連結し、xxxというファイル名で出力する
    ''' </summary>
    ''' <param name="url">サーバー上のダウンロード処理に利用するファイルリスト（csv）へのパス</param>
    ''' <param name="objTabPage">利用中タブを指定する(タブ内画像の一時表示のため)</param>
    Private Sub downloadListCsv(ByVal url As String, ByVal objTabPage As TabPage)

        '処理中イメージ
        ' 読込中イメージ
        Dim p = New PictureBox
        p.Size = Me.Size
        p.Image = objTabPage.BackgroundImage
        Me.Controls.Add(p)
        p.BringToFront()

        ' 読込中テキスト
        Dim l = New Label
        l.Size = Me.Size
        l.TextAlign = ContentAlignment.MiddleCenter
        l.ForeColor = Color.Red
        l.BackColor = Color.FromArgb(80, 255, 255, 255)
        l.Font = New Font("Meiryo UI", 24, FontStyle.Regular)
        l.Text = "ダウンロード中です。" + vbNewLine + "しばらくお待ちください..."
        p.Controls.Add(l)
        l.BringToFront()

        Application.DoEvents()

        Try
            ' Each row holds a relative directory with forward slashes in column 0 and a file name in
            ' column 1. For example, with drive "E:\", row ("sys/", "a.bin") is fetched from url &
            ' "/sys/a.bin" and saved to E:\sys\a.bin.
            Dim fileList(,) As String = appCommon.getCsv(url)
            Dim client As New System.Net.WebClient
            Dim fileUrl As String
            Dim fName As String = ComboBoxDrive3.SelectedItem & "\"

            For i As Integer = 0 To fileList.GetLength(0) - 1
                fileUrl = url & "/" & fileList(i, 0) & fileList(i, 1)
                fName = ComboBoxDrive3.SelectedItem & fileList(i, 0).Replace("/", "\") & fileList(i, 1)
                ' Rows whose path resolves outside the chosen drive root, for example through "..",
                ' are skipped.
                If Not isInsideFolder(ComboBoxDrive3.SelectedItem, fName) Then Continue For
                Dim dirPath As String = Path.GetDirectoryName(fName)
                If Not Directory.Exists(dirPath) Then
                    Directory.CreateDirectory(dirPath)
                End If
                ' A row whose path ends in "\" (an empty file-name column) only creates its directory.
                If Not (Mid(fName, Len(fName), 1) = "\") Then client.DownloadFile(fileUrl, fName)
            Next

            '分割ファイルの連結
            Dim htResult As New Hashtable
            For htResult_i As Integer = 0 To fileList.GetLength(0) - 1
                fName = ComboBoxDrive3.SelectedItem & fileList(htResult_i, 0).Replace("/", "\") & fileList(htResult_i, 1)
                If Not isInsideFolder(ComboBoxDrive3.SelectedItem, fName) Then Continue For
                ' Split parts end in ".tmp" plus three digits. For "E:\sys\map.dat.tmp000", the four
                ' characters starting six from the end are ".tmp", key becomes "E:\sys\map.dat.tmp"
                ' and val becomes "E:\sys\map.dat".
                If Mid(fName, Len(fName) - 6, 4) = ".tmp" Then
                    Dim key = Mid(fName, 1, Len(fName) - 3)
                    Dim val = Mid(fName, 1, Len(fName) - 7)

                    '処理済のものはスキップ
                    If htResult(val) = True Then Continue For
                    htResult(val) = True

                    ' FileMode.Create truncates any existing target before the parts are appended.
                    Dim fout As BinaryWriter = New BinaryWriter(New FileStream(val, FileMode.Create))
                    Try
                        Dim i As Integer = 0
                        ' Tries suffixes 000 to 999 in order, appending and then deleting each part
                        ' that exists; a missing number is passed over, not treated as the end.
                        Do
                            Dim partFileName As String
                            partFileName = key & i.ToString("000")
                            If File.Exists(partFileName) Then
                                fout.Write(File.ReadAllBytes(partFileName))
                                File.Delete(partFileName)
                            End If
                            i += 1

                        Loop While i <= 999


                    Finally
                        If Not (fout Is Nothing) Then fout.Dispose()
                    End Try
                End If
            Next

            ' 読込中オーバーレイ
            Me.Controls.Remove(p)

            showMessage("ファイルのダウンロードが完了しました。")
        Catch ex As Exception
            ' A failed list, file download or write ends here, and split parts already saved are
            ' left unjoined.
            Me.Controls.Remove(p)

            showMessage("ファイルのダウンロードに失敗しました。" + vbNewLine +
                        "アプリケーションの実行に必要な権限が不足しています。" + vbNewLine +
                        "アプリを管理者として実行してから、再度お試しください。")
        End Try


    End Sub

    ''' <summary>
    ''' ファイルダウンロード
    ''' </summary>
    Private Sub downloadZip(ByVal url As String, ByVal objTabPage As TabPage, ByVal dir As String)
        ' 読込中イメージ
        Dim p = New PictureBox
        ' A picture box the size of the form shows the tab's background image over every control
        ' while the blocking download runs.
        p.Size = Me.Size
        p.Image = objTabPage.BackgroundImage
        Me.Controls.Add(p)
        p.BringToFront()

        ' 読込中テキスト
        Dim l = New Label
        l.Size = Me.Size
        l.TextAlign = ContentAlignment.MiddleCenter
        l.ForeColor = Color.Red
        l.BackColor = Color.FromArgb(80, 255, 255, 255)
        l.Font = New Font("Meiryo UI", 24, FontStyle.Regular)
        l.Text = "ダウンロード中です。" + vbNewLine + "しばらくお待ちください..."
        p.Controls.Add(l)
        l.BringToFront()

        ' Lets the overlay paint before the synchronous download blocks the UI thread.
        Application.DoEvents()

        ' The archive is saved at the root of the chosen drive and deleted after extraction; drive
        ' names from makeDrive end in the directory separator.
        Dim fName As String = dir & "download_data.zip"

        Dim client As New System.Net.WebClient
        Try
            'ダウンロード開始
            client.DownloadFile(url, fName)

            'ファイル書き込み
            Application.DoEvents()
            l.Text = "ファイルの書き込み中です。" + vbNewLine + "しばらくお待ちください..."
            Using archive As ZipArchive = ZipFile.OpenRead(fName)
                For Each item As ZipArchiveEntry In archive.Entries
                    ' Entries that would land outside the drive root after Path.Combine are
                    ' skipped.
                    Dim entryDestinationPath As String = Path.Combine(dir, item.FullName)
                    If Not isInsideFolder(dir, entryDestinationPath) Then Continue For
                    ' ディレクトリの作成
                    If Not Directory.Exists(Path.GetDirectoryName(entryDestinationPath)) Then
                        System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(entryDestinationPath))
                    End If

                    ' Only a directory entry's error (it has no file name) is swallowed; any other
                    ' extraction error ends in the failure message below.
                    Try
                        'ファイルの解凍（コピーするだけ）
                        item.ExtractToFile(entryDestinationPath, True)
                    Catch ex As Exception When item.Name = ""
                        'ディレクトリの場合はコピーしない
                    End Try
                Next
            End Using
            ' ダウンロードしたファイルは削除する
            If IO.File.Exists(fName) Then
                IO.File.Delete(fName)
            End If

            ' 読込中オーバーレイ
            Me.Controls.Remove(p)

            showMessage("ファイルのダウンロードが完了しました。")
        Catch ex As Exception
            ' Any failure in the download, extraction or cleanup ends here, and the message names
            ' insufficient permissions whatever the exception was.
            Me.Controls.Remove(p)

            showMessage("ファイルのダウンロードに失敗しました。" + vbNewLine +
                        "アプリケーションの実行に必要な権限が不足しています。" + vbNewLine +
                        "アプリを管理者として実行してから、再度お試しください。")
        End Try

    End Sub

    ''' <summary>
    ''' Both paths go through GetFullPath, which resolves ".." and separators. The base gets a
    ''' trailing separator so that a base of "C:\data" becomes "C:\data\" and rejects
    ''' "C:\database\x". The comparison ignores case, as Windows paths do.
    ''' </summary>
    Private Function isInsideFolder(ByVal baseDir As String, ByVal target As String) As Boolean
        Dim basePath As String = Path.GetFullPath(baseDir)
        If Not basePath.EndsWith(Path.DirectorySeparatorChar.ToString()) Then basePath &= Path.DirectorySeparatorChar
        Return Path.GetFullPath(target).StartsWith(basePath, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Sub showMessage(ByVal text As String)
        FormMessage.setMessage(text)
        FormMessage.StartPosition = FormStartPosition.CenterParent
        ' Modal, so the calling download or check waits until the user closes the message.
        FormMessage.ShowDialog()
    End Sub

    ''' <summary>
    ''' 設定保存
    ''' </summary>
    Private Sub saveFile()
        ' A relative path, so the file is in the current working directory; each save rewrites the
        ' whole file.
        Using sw As New StreamWriter("settings.txt")
            For Each key As String In settings.Keys
                sw.WriteLine(key & ":" & settings(key))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' 設定読み込み
    ''' </summary>
    Private Sub loadFile()
        settings = New Dictionary(Of String, String)

        If File.Exists("settings.txt") Then
            Using sr As New StreamReader("settings.txt")
                While Not sr.EndOfStream
                    ' Splits at every colon and uses only the first two pieces, so a value
                    ' containing a colon is cut at it, a line without a colon throws and a
                    ' repeated key makes Add throw.
                    Dim txt = sr.ReadLine().Split(":")
                    settings.Add(txt(0), txt(1))
                End While
            End Using
        Else
            ' Defaults are set only when the file is absent; a file without one of these keys
            ' leaves that key missing.
            settings("Product") = ""
            settings("Serial") = ""
        End If
    End Sub

    ''' <summary>
    ''' 機種選択のコンボボックスにアイテムを追加
    ''' </summary>
    Private Sub makeProduct(ByVal csv(,) As String, ByRef obj As ComboBox, ByVal url_index As Integer)

        ' This blank entry at index 0 is what the download checks treat as "nothing selected" and
        ' what the Leave handlers choose when the saved product is not listed.
        obj.Items.Add("")
        For i = 0 To csv.GetLength(0) - 1
            If Not (csv(i, 0) = "") Then
                If Not (csv(i, url_index) = "") Then
                    obj.Items.Add(csv(i, 0))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' ドライブ選択のコンボボックスにアイテムを追加
    ''' </summary>
    Private Sub makeDrive(ByRef obj As ComboBox)

        ' Every drive is listed, and the last one with a sys folder at its root stays selected;
        ' for example, if both D:\ and E:\ have sys, E:\ is selected.
        Dim drives As DriveInfo() = DriveInfo.GetDrives()
        For Each d As DriveInfo In drives
            ' Each name ends in the separator ("E:\", "/", "/mnt/card/"), as the card paths need.
            Dim name As String = d.Name.TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
            obj.Items.Add(name)
            Dim i As Integer = obj.Items.IndexOf(name)
            If (Directory.Exists(name & "sys")) Then
                obj.SelectedIndex = i
            End If
        Next
    End Sub

    ''' <summary>
    ''' おしらせ作成
    ''' </summary>
    Private Function makeNews(ByVal csv(,) As String)

        Dim html As New System.Text.StringBuilder
        ' Each row becomes the date in a span, a full-width space and the news text, wrapped in a
        ' link when column 2 is nonempty; CSV values are inserted as they are.
        html.AppendLine("<html><head><style>body{font-family:'メイリオ', 'Meiryo';font-size:12px;line-height:20px;}span{width:80px}</style></head><body>")

        For i = 0 To csv.GetLength(0) - 1
            Dim date_str As String = csv(i, 0)
            Dim news As String = csv(i, 1)
            Dim url As String = csv(i, 2)
            If (url = "") Then
                html.AppendLine("<span>" & date_str & "</span>" & "　" & news & "<br>")
            Else
                html.AppendLine("<span>" & date_str & "</span>" & "　" & "<a href='" & url & "'>" & news & "</a>" & "<br>")
            End If
        Next

        html.AppendLine("</body>")

        Return html.ToString
    End Function

    ''' <summary>
    ''' Setting DocumentText loads about:blank, which is let through; any other navigation, such as
    ''' a news link click, opens in the default browser and is cancelled here.
    ''' </summary>
    Private Sub WebBrowserNews1_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles WebBrowserNews1.Navigating
        If Not e.Url.ToString = "about:blank" Then
            System.Diagnostics.Process.Start(e.Url.ToString)
            e.Cancel = True
        End If
    End Sub
    Private Sub WebBrowserNews2_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles WebBrowserNews2.Navigating
        If Not e.Url.ToString = "about:blank" Then
            System.Diagnostics.Process.Start(e.Url.ToString)
            e.Cancel = True
        End If
    End Sub
    Private Sub WebBrowserNews3_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles WebBrowserNews3.Navigating
        If Not e.Url.ToString = "about:blank" Then
            System.Diagnostics.Process.Start(e.Url.ToString)
            e.Cancel = True
        End If
    End Sub

    Private Sub TextBoxSerial1_Leave(sender As Object, e As EventArgs) Handles TextBoxSerial1.Leave
        ' The serial is saved when the box loses focus, not on every keystroke.
        settings("Serial") = TextBoxSerial1.Text
        saveFile()
    End Sub

    ''' <summary>
    ''' Copies the saved product to tabs 2 and 3 when they list it, else selects the blank entry,
    ''' and copies the drive index; the two handlers below do the same for the other tabs.
    ''' </summary>
    Private Sub TabPage1_Leave(sender As Object, e As EventArgs) Handles TabPage1.Leave
        If Not ComboBoxProduct2.Items.Contains(settings("Product")) Then
            ComboBoxProduct2.SelectedIndex = 0
        Else
            ComboBoxProduct2.SelectedItem = settings("Product")
        End If
        If Not ComboBoxProduct3.Items.Contains(settings("Product")) Then
            ComboBoxProduct3.SelectedIndex = 0
        Else
            ComboBoxProduct3.SelectedItem = settings("Product")
        End If

        ComboBoxDrive2.SelectedIndex = ComboBoxDrive1.SelectedIndex
        ComboBoxDrive3.SelectedIndex = ComboBoxDrive1.SelectedIndex
    End Sub
    Private Sub TabPage2_Leave(sender As Object, e As EventArgs) Handles TabPage2.Leave
        If Not ComboBoxProduct1.Items.Contains(settings("Product")) Then
            ComboBoxProduct1.SelectedIndex = 0
        Else
            ComboBoxProduct1.SelectedItem = settings("Product")
        End If
        If Not ComboBoxProduct3.Items.Contains(settings("Product")) Then
            ComboBoxProduct3.SelectedIndex = 0
        Else
            ComboBoxProduct3.SelectedItem = settings("Product")
        End If

        ComboBoxDrive1.SelectedIndex = ComboBoxDrive2.SelectedIndex
        ComboBoxDrive3.SelectedIndex = ComboBoxDrive2.SelectedIndex
    End Sub
    Private Sub TabPage3_Leave(sender As Object, e As EventArgs) Handles TabPage3.Leave
        If Not ComboBoxProduct1.Items.Contains(settings("Product")) Then
            ComboBoxProduct1.SelectedIndex = 0
        Else
            ComboBoxProduct1.SelectedItem = settings("Product")
        End If
        If Not ComboBoxProduct2.Items.Contains(settings("Product")) Then
            ComboBoxProduct2.SelectedIndex = 0
        Else
            ComboBoxProduct2.SelectedItem = settings("Product")
        End If

        ComboBoxDrive1.SelectedIndex = ComboBoxDrive3.SelectedIndex
        ComboBoxDrive2.SelectedIndex = ComboBoxDrive3.SelectedIndex
    End Sub

    Private Sub ComboBoxProduct1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxProduct1.SelectedIndexChanged

        ' Picking the blank entry does not overwrite the saved product.
        If ComboBoxProduct1.SelectedItem = "" Then
            Exit Sub
        End If

        settings("Product") = ComboBoxProduct1.SelectedItem
        saveFile()
    End Sub
    Private Sub ComboBoxProduct2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxProduct2.SelectedIndexChanged
        If ComboBoxProduct2.SelectedItem = "" Then
            Exit Sub
        End If

        settings("Product") = ComboBoxProduct2.SelectedItem
        saveFile()
    End Sub

    Private Sub ComboBoxProduct3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxProduct3.SelectedIndexChanged
        If ComboBoxProduct3.SelectedItem = "" Then
            Exit Sub
        End If

        settings("Product") = ComboBoxProduct3.SelectedItem
        saveFile()
    End Sub

    Private Sub LinkLabelAbountSerial1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelAbountSerial1.LinkClicked
        appCommon.clickLink(appCommon.url_abount_serial_content)
    End Sub
    Private Sub LinkLabelAbountPinfo2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelAbountPinfo2.LinkClicked
        appCommon.clickLink(appCommon.url_abount_pinfo_content)
    End Sub
    Private Sub LinkLabelAbountSys3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelAbountSys3.LinkClicked
        appCommon.clickLink(appCommon.url_abount_sys_content)
    End Sub

    Private Sub ButtonDownload1_Click(sender As Object, e As EventArgs) Handles ButtonDownload1.Click
        downloadGps()
    End Sub

    Private Sub ButtonDownload2_Click(sender As Object, e As EventArgs) Handles ButtonDownload2.Click
        downloadPinfo()
    End Sub

    Private Sub ButtonDownload3_Click(sender As Object, e As EventArgs) Handles ButtonDownload3.Click
        downloadSys()
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Index 2 is the sys tab, and this notice appears each time that tab is selected.
        If TabControl1.SelectedIndex = 2 Then
            showMessage("・GPSデータ・公開取締データのダウンロードを行う際にsysデータのダウンロードは必要ありません。" + vbNewLine +
                        "・sysデータを消してしまった場合や、市販のmicroSDカードを使用する際にダウンロードしてください。")
        End If
    End Sub
End Class
