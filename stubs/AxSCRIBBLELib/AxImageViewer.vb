' Stand-in for the outside AxSCRIBBLELib.AxImageViewer ActiveX viewer control, which can't be had here
' (no COM, no Windows DLL). It shows one page of an EPUB book as text, a page being one document of the
' book's reading order; VersOne.Epub reads the book. Like the control, it answers failure instead of
' raising it: a file that isn't an EPUB loads no book, and a page outside the book shows nothing.
Public Class AxImageViewer
    Inherits TextBox
    Implements ISupportInitialize

    Private ReadOnly pages As New List(Of String)

    Public Sub New()
        Multiline = True
        [ReadOnly] = True
        ScrollBars = ScrollBars.Vertical
    End Sub

    Public Property OcxState As AxHost.State

    Public Property PDFUseAdvancedViewer As Boolean

    Public Sub LoadMultiPage(ByVal fileName As String, ByVal page As Integer)
        pages.Clear()
        Try
            For Each document In EpubReader.ReadBook(fileName).ReadingOrder
                ' The page's text is its document's body without the markup.
                Dim body As String = Regex.Replace(document.Content, "^[\s\S]*<body[^>]*>|</body>[\s\S]*$", "", RegexOptions.IgnoreCase)
                pages.Add(WebUtility.HtmlDecode(Regex.Replace(body, "<[^>]*>", "")).Trim())
            Next
        Catch
            pages.Clear()
        End Try
        Text = PageAt(page)
    End Sub

    Public Function GetTotalPage() As Integer
        Return pages.Count
    End Function

    Public Sub SetControlFocus()
        Focus()
    End Sub

    Public Function PDFExportText(ByVal fileName As String, ByVal page As Integer, ByVal options As Integer) As Boolean
        Dim pageText As String = PageAt(page)
        If pageText Is Nothing Then Return False
        File.WriteAllText(fileName, pageText)
        Return True
    End Function

    Private Function PageAt(ByVal page As Integer) As String
        If page < 1 OrElse page > pages.Count Then Return Nothing
        Return pages(page - 1)
    End Function

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class
