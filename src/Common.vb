' Fetches the server's CSV and text files for FormMain and holds the about-link texts that init
' stores and the LinkLabel handlers pass to clickLink.
Imports System.IO
Imports System.Net
Imports Microsoft.VisualBasic.FileIO

Public Class Common
    ''' <summary>
    ''' About texts (URLs) fetched by FormMain.init for the pinfo, sys and serial links.
    ''' </summary>
    Public url_abount_pinfo_content As String = ""
    Public url_abount_sys_content As String = ""
    Public url_abount_serial_content As String = ""

    ''' <summary>
    ''' CSVを取得
    ''' </summary>
    ''' <returns>(row, column); every row is as wide as the widest and an empty cell is "".</returns>
    Public Function getCsv(ByVal url As String) As String(,)
        Dim rows As New List(Of String())
        Using parser As New TextFieldParser(New StringReader(getText(url)))
            parser.TextFieldType = FieldType.Delimited
            parser.SetDelimiters(",")
            While Not parser.EndOfData
                rows.Add(parser.ReadFields())
            End While
        End Using

        Dim width As Integer = 0
        For Each row In rows
            width = Math.Max(width, row.Length)
        Next
        Dim csv(rows.Count - 1, width - 1) As String
        For i = 0 To rows.Count - 1
            For j = 0 To width - 1
                csv(i, j) = If(j < rows(i).Length, rows(i)(j), "")
            Next
        Next
        Return csv
    End Function

    ''' <summary>
    ''' テキストを取得
    ''' </summary>
    Public Function getText(ByVal url As String) As String
        Using client As New WebClient
            client.Encoding = System.Text.Encoding.UTF8
            Return client.DownloadString(url)
        End Using
    End Function

    ''' <summary>
    ''' Opens the given URL in the default browser, as the news panes' Navigating handlers do.
    ''' </summary>
    Public Sub clickLink(ByVal text As String)
        System.Diagnostics.Process.Start(text)
    End Sub
End Class
