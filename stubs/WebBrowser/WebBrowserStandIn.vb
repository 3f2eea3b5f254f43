''' <summary>
''' Stand-in for the WebBrowser control that fWeb holds. Mono's WebBrowser has an empty engine here
''' (it never loads a page) and a browser engine is a host this machine lacks, so this plain control
''' downloads the page itself with WebClient (which follows the http_proxy setting) and reads
''' elements from the text by their id attribute. It has only the members fMain calls.
''' </summary>
Public Class WebBrowserStandIn
    Inherits Control

    ''' <summary>
    ''' The downloaded text. It stays "" until the download ends and after a failed one.
    ''' </summary>
    Public DocumentText As String = ""
    Public Document As WebDocumentStandIn = Nothing

    ''' <summary>
    ''' Starts the download and returns at once; the text arrives later.
    ''' </summary>
    Public Sub Navigate(ByVal Url As String)
        Dim TempClient As New System.Net.WebClient

        DocumentText = ""
        Document = Nothing

        AddHandler TempClient.DownloadStringCompleted, AddressOf DownloadDone
        TempClient.DownloadStringAsync(New Uri(Url))
    End Sub

    Private Sub DownloadDone(ByVal sender As Object, ByVal e As System.Net.DownloadStringCompletedEventArgs)
        If IsNothing(e.Error) Then
            Document = New WebDocumentStandIn(e.Result)
            DocumentText = e.Result
        End If
        sender.Dispose()
    End Sub
End Class

''' <summary>
''' The downloaded page, for GetElementById.
''' </summary>
Public Class WebDocumentStandIn
    Private TempText As String

    Sub New(ByVal Text As String)
        TempText = Text
    End Sub

    ''' <summary>
    ''' Finds the first tag whose id attribute is Id and returns its text with inner tags removed,
    ''' or Nothing when no tag has that id.
    ''' </summary>
    Public Function GetElementById(ByVal Id As String) As WebElementStandIn
        Dim TempId As String = System.Text.RegularExpressions.Regex.Escape(Id)
        Dim TempMatch As System.Text.RegularExpressions.Match
        Dim TempEnd As Integer

        TempMatch = System.Text.RegularExpressions.Regex.Match(TempText, "<(\w+)[^>]*\sid\s*=\s*(""" & TempId & """|'" & TempId & "'|" & TempId & "(?=[\s/>]))[^>]*>", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        If Not TempMatch.Success Then Return Nothing

        ' The text runs to the tag's closing tag, or to the end when there is none.
        TempEnd = TempText.IndexOf("</" & TempMatch.Groups(1).Value, TempMatch.Index + TempMatch.Length, StringComparison.OrdinalIgnoreCase)
        If TempEnd < 0 Then TempEnd = TempText.Length

        Dim TempElement As New WebElementStandIn
        TempElement.InnerText = System.Net.WebUtility.HtmlDecode(System.Text.RegularExpressions.Regex.Replace(TempText.Substring(TempMatch.Index + TempMatch.Length, TempEnd - TempMatch.Index - TempMatch.Length), "<[^>]*>", ""))
        Return TempElement
    End Function
End Class

Public Class WebElementStandIn
    Public InnerText As String
End Class
