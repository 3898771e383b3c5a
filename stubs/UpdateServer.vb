' Stand-in for the maker's update server (https://updates.example/1click/v2/), which cannot be had
' here. It serves HTTPS on 127.0.0.1 from the data in www/ beside this file: plain files as they
' are, a folder asked for as NAME.zip zipped on the fly, a folder asked for by its own name as a
' file-list CSV (folder with "/", file name), and the two APIs that FormMain posts to. start.sh
' builds and starts it: UpdateServer STUBS_DIR CERT.pfx [PORT].
Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Threading.Tasks

Module UpdateServer
    Dim stubs As String
    Dim www As String
    Dim cert As X509Certificate2

    Sub Main(ByVal args As String())
        stubs = Path.GetFullPath(args(0))
        www = Path.Combine(stubs, "www")
        cert = X509CertificateLoader.LoadPkcs12FromFile(args(1), Nothing)
        Dim listener As New TcpListener(IPAddress.Loopback, If(args.Length > 2, CInt(args(2)), 443))
        listener.Start()
        Console.WriteLine("listening on " & listener.LocalEndpoint.ToString())
        Do
            Dim client = listener.AcceptTcpClient()
            Task.Run(Sub() serve(client))
        Loop
    End Sub

    ''' <summary>
    ''' Answers one request on the connection and closes it.
    ''' </summary>
    Private Sub serve(ByVal client As TcpClient)
        Try
            Using ssl As New SslStream(client.GetStream(), False)
                ssl.AuthenticateAsServer(cert)
                Dim head As New StringBuilder
                Do Until head.ToString().EndsWith(vbCrLf & vbCrLf)
                    Dim b = ssl.ReadByte()
                    If b < 0 Then Exit Sub
                    head.Append(ChrW(b))
                Loop
                Dim lines = head.ToString().Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim request = lines(0).Split(" "c)
                Dim length = 0
                For Each line In lines
                    If line.ToLower().StartsWith("content-length:") Then length = CInt(line.Substring(15).Trim())
                Next
                Dim body(length - 1) As Byte
                Dim read = 0
                While read < length
                    read += ssl.Read(body, read, length - read)
                End While

                Dim data = answer(request(0), Uri.UnescapeDataString(request(1).Split("?"c)(0)), Encoding.UTF8.GetString(body))
                Dim status = If(data Is Nothing, "404 Not Found", "200 OK")
                If data Is Nothing Then data = Encoding.UTF8.GetBytes("not found")
                Dim header = "HTTP/1.1 " & status & vbCrLf & "Content-Length: " & data.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf
                ssl.Write(Encoding.ASCII.GetBytes(header))
                ssl.Write(data)
                Console.WriteLine(request(0) & " " & request(1) & " " & status)
            End Using
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The body to answer with, or Nothing for 404.
    ''' </summary>
    Private Function answer(ByVal method As String, ByVal urlPath As String, ByVal body As String) As Byte()
        If method = "POST" Then
            Dim form As New Dictionary(Of String, String)
            For Each pair In body.Split("&"c)
                Dim kv = pair.Split({"="c}, 2)
                form(WebUtility.UrlDecode(kv(0))) = If(kv.Length > 1, WebUtility.UrlDecode(kv(1)), "")
            Next
            If urlPath.EndsWith("/api/check_serial.php") Then Return Encoding.UTF8.GetBytes(checkSerial(form("product"), form("serial")))
            If urlPath.EndsWith("/api/download.php") Then
                File.AppendAllText(Path.Combine(stubs, "download_log.txt"), form("action_type") & "," & form("product") & vbLf)
                Return Encoding.UTF8.GetBytes("0")
            End If
            Return Nothing
        End If

        Dim local = Path.GetFullPath(Path.Combine(www, urlPath.TrimStart("/"c)))
        If Not local.StartsWith(www & Path.DirectorySeparatorChar) Then Return Nothing
        If File.Exists(local) Then Return File.ReadAllBytes(local)
        If local.EndsWith(".zip") AndAlso Directory.Exists(local.Substring(0, local.Length - 4)) Then Return zipFolder(local.Substring(0, local.Length - 4))
        If Directory.Exists(local) Then Return Encoding.UTF8.GetBytes(listFolder(local))
        Return Nothing
    End Function

    ''' <summary>
    ''' The folder's files as a zip, each entry at its path relative to the folder.
    ''' </summary>
    Private Function zipFolder(ByVal folder As String) As Byte()
        Using buffer As New MemoryStream
            Using archive As New ZipArchive(buffer, ZipArchiveMode.Create)
                For Each f In Directory.GetFiles(folder, "*", SearchOption.AllDirectories).OrderBy(Function(x) x, StringComparer.Ordinal)
                    archive.CreateEntryFromFile(f, Path.GetRelativePath(folder, f).Replace("\"c, "/"c))
                Next
            End Using
            Return buffer.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' One row a folder (its path with "/" and a trailing "/", no file name) and one a file (its
    ''' folder, "" at the top, and its name), in path order, so split parts come in number order.
    ''' </summary>
    Private Function listFolder(ByVal folder As String) As String
        Dim csv As New StringBuilder
        For Each entry In Directory.GetFileSystemEntries(folder, "*", SearchOption.AllDirectories).OrderBy(Function(x) x, StringComparer.Ordinal)
            Dim relative = Path.GetRelativePath(folder, entry).Replace("\"c, "/"c)
            If Directory.Exists(entry) Then
                csv.Append(relative & "/," & vbCrLf)
            Else
                Dim cut = relative.LastIndexOf("/"c) + 1
                csv.Append(relative.Substring(0, cut) & "," & relative.Substring(cut) & vbCrLf)
            End If
        Next
        Return csv.ToString()
    End Function

    ''' <summary>
    ''' 501 without a serial, 500 for a product without GPS data in product_v2.csv, 503 for a serial
    ''' not in serials.csv (serial,product,status), 504 for one of another product, else its status.
    ''' </summary>
    Private Function checkSerial(ByVal product As String, ByVal serial As String) As String
        If serial = "" Then Return "501"
        Dim hasData = File.ReadAllLines(Path.Combine(www, "1click", "v2", "product_v2.csv")).
            Select(Function(line) line.Split(","c)).Any(Function(cols) cols(0) = product AndAlso cols(1) <> "")
        If Not hasData Then Return "500"
        For Each line In File.ReadAllLines(Path.Combine(stubs, "serials.csv"))
            Dim cols = line.Split(","c)
            If cols(0) = serial Then Return If(cols(1) = product, cols(2), "504")
        Next
        Return "503"
    End Function
End Module
