''' <summary>
''' Tests drive the reader window through its buttons against a three-page EPUB written to the temp
''' folder for each test. SetUp writes the book and shows a fresh Form1, and TearDown disposes it
''' and deletes the book and any exported text. Click runs a timer that finds each modal dialog
''' among the open forms while a button's handler waits on it, and Answer presses that dialog's
''' Open, Save or OK button. The pressed names go into answered, so tests can check which dialogs
''' appeared. StartTests runs the program's entry point and inspects its first window before closing
''' it.
''' </summary>
<TestFixture>
Public Class ReaderTests

    Private form As Form1
    Private book As String
    ''' <summary>
    ''' Names of the dialog buttons pressed, in order; it is cleared at setup and before each
    ''' export, so assertions see only that action's dialogs.
    ''' </summary>
    Private ReadOnly answered As New List(Of String)

    <SetUp>
    Public Sub OpenWindow()
        book = WriteBook("Page one", "Page two", "Page three")
        answered.Clear()
        form = New Form1()
        form.Show()
    End Sub

    <TearDown>
    Public Sub CloseWindow()
        form.Dispose()
        File.Delete(book)
        ' File.Delete does not throw for a missing file, so this holds for tests that never
        ' export.
        File.Delete(ExportFile)
    End Sub

    Private ReadOnly Property ExportFile As String
        Get
            ' The export sits beside the book under the same GUID name, e.g. a.epub gives a.txt.
            Return Path.ChangeExtension(book, ".txt")
        End Get
    End Property

    ' An EPUB 3 book with a document for each page in its reading order; the first is also its navigation.
    Private Shared Function WriteBook(ParamArray pages() As String) As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".epub")
        Dim items As String = "", refs As String = ""
        Using zip As New ZipArchive(File.Create(path), ZipArchiveMode.Create)
            Dim add = Sub(name As String, text As String)
                          Using writer As New StreamWriter(zip.CreateEntry(name).Open())
                              writer.Write(text)
                          End Using
                      End Sub
            ' EPUB readers expect the mimetype entry first in the archive.
            add("mimetype", "application/epub+zip")
            add("META-INF/container.xml", "<container version=""1.0"" xmlns=""urn:oasis:names:tc:opendocument:xmlns:container""><rootfiles><rootfile full-path=""book.opf"" media-type=""application/oebps-package+xml""/></rootfiles></container>")
            For i As Integer = 1 To pages.Length
                items &= String.Format("<item id=""p{0}"" href=""p{0}.xhtml"" media-type=""application/xhtml+xml""{1}/>", i, If(i = 1, " properties=""nav""", ""))
                refs &= String.Format("<itemref idref=""p{0}""/>", i)
                ' Each page is a single paragraph in the body, so the viewer's text for page i is
                ' exactly pages(i - 1).
                add("p" & i & ".xhtml", "<html xmlns=""http://www.w3.org/1999/xhtml""><head><title>Book</title></head><body><p>" & pages(i - 1) & "</p></body></html>")
            Next
            ' Written after the loop has built the manifest items and spine refs; spine order is
            ' the reading order that numbers pages 1 to n.
            add("book.opf", "<package xmlns=""http://www.idpf.org/2007/opf"" version=""3.0"" unique-identifier=""id""><metadata xmlns:dc=""http://purl.org/dc/elements/1.1/""><dc:identifier id=""id"">book</dc:identifier><dc:title>Book</dc:title><dc:language>en</dc:language></metadata><manifest>" & items & "</manifest><spine>" & refs & "</spine></package>")
        End Using
        Return path
    End Function

    ' Clicks a button and answers each modal dialog that it opens (Mono shows file dialogs and message
    ' boxes as forms) with its Open, Save or OK button, noting which.
    Private Sub Click(ByVal button As Button)
        ' A Windows Forms timer ticks on the UI thread only while a message loop runs, which the
        ' modal dialog opened by PerformClick supplies.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   ' The open forms are copied first because answering a dialog
                                   ' closes it and changes the collection.
                                   For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                       If dialog IsNot form Then Answer(dialog)
                                   Next
                               End Sub
        timer.Start()
        button.PerformClick()
        ' PerformClick returns only after the handler and its dialogs finish, so no further ticks
        ' are needed.
        timer.Dispose()
    End Sub

    ''' <summary>
    ''' Searches depth-first, presses the first matching button and returns True to stop, so each
    ''' dialog gets at most one press per tick.
    ''' </summary>
    Private Function Answer(ByVal parent As Control) As Boolean
        For Each child As Control In parent.Controls
            ' Mnemonic markers are removed, so "&Open" compares as "Open".
            Dim name As String = child.Text.Replace("&", "")
            If TypeOf child Is Button AndAlso {"Open", "Save", "OK"}.Contains(name) Then
                answered.Add(name)
                CType(child, Button).PerformClick()
                Return True
            End If
            If Answer(child) Then Return True
        Next
        Return False
    End Function

    Private Sub OpenBook()
        form.OpenFileDialog1.FileName = book
        Click(form.btnopen)
    End Sub

    Private Sub AssertPage(ByVal page As Integer, ByVal text As String)
        Assert.That(form.txtcurrent.Text, [Is].EqualTo(page.ToString()))
        Assert.That(form.AxImageViewer1.Text, [Is].EqualTo(text))
    End Sub

    Private Sub Export()
        form.SaveFileDialog1.FileName = ExportFile
        answered.Clear()
        Click(form.btnexport)
    End Sub

    <Test>
    Public Sub OpenEpubShowsFirstPageAndPageCount()
        OpenBook()
        ' Opening shows exactly one dialog, the file picker, and no message box.
        Assert.That(answered, [Is].EqualTo({"Open"}))
        Assert.That(form.txttotalpage.Text, [Is].EqualTo("3"))
        AssertPage(1, "Page one")
    End Sub

    <Test>
    Public Sub FirstPreviousNextAndLastMoveThroughTheBook()
        OpenBook()
        Click(form.btnnext)
        AssertPage(2, "Page two")
        Click(form.btnlast)
        AssertPage(3, "Page three")
        Click(form.btnprev)
        AssertPage(2, "Page two")
        Click(form.btnfirst)
        AssertPage(1, "Page one")
    End Sub

    <Test>
    Public Sub MovesStopAtTheEndsOfTheBook()
        OpenBook()
        Click(form.btnprev)
        AssertPage(1, "Page one")
        ' Page 12 is past the end, so Next clamps to the last page, 3.
        form.txtcurrent.Text = "12"
        Click(form.btnnext)
        AssertPage(3, "Page three")
        ' A page box that holds no number reads as page 0.
        form.txtcurrent.Text = ""
        Click(form.btnprev)
        ' Page 0 is outside the book, so the viewer shows empty text.
        AssertPage(0, "")
        form.txtcurrent.Text = "x"
        ' "x" reads as page 0, so Next moves to page 1.
        Click(form.btnnext)
        AssertPage(1, "Page one")
    End Sub

    <Test>
    Public Sub ExportTextWritesTheCurrentPage()
        OpenBook()
        Click(form.btnnext)
        Export()
        ' The Save picker comes first, then a message box answered with OK after the file is
        ' written.
        Assert.That(answered, [Is].EqualTo({"Save", "OK"}))
        Assert.That(File.ReadAllText(ExportFile), [Is].EqualTo("Page two"))
    End Sub

    <Test>
    Public Sub ExportOfAPageOutsideTheBookWritesNothing()
        OpenBook()
        ' 99 is past the end and "" reads as page 0; the test expects neither to produce a file or
        ' a second dialog.
        For Each page As String In {"99", ""}
            form.txtcurrent.Text = page
            Export()
            Assert.That(answered, [Is].EqualTo({"Save"}))
            Assert.That(File.Exists(ExportFile), [Is].False)
        Next
    End Sub
End Class

<TestFixture>
Public Class StartTests

    <Test>
    Public Sub ProgramOpensTheEpubReaderWindow()
        Dim window As Form = Nothing, viewers As Integer, buttons As String() = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   ' The first open form is the startup window, ticking once the
                                   ' entry point's message loop runs.
                                   window = Application.OpenForms(0)
                                   viewers = window.Controls.OfType(Of AxSCRIBBLELib.AxImageViewer).Count()
                                   buttons = window.Controls.OfType(Of Button).Select(Function(b) b.Text).ToArray()
                                   ' Closing the main window ends the message loop, so Invoke
                                   ' below returns.
                                   window.Close()
                               End Sub
        timer.Start()
        ' Main receives an empty argument array and blocks until the window closes.
        GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
        timer.Dispose()
        Assert.That(window, [Is].InstanceOf(Of Form1))
        Assert.That(window.Text, [Is].EqualTo("EPUB Reader"))
        Assert.That(viewers, [Is].EqualTo(1))
        ' EquivalentTo ignores the order of the button captions.
        Assert.That(buttons, [Is].EquivalentTo({"Open EPUB", "First", "Previous", "Next", "Last", "Export Text"}))
    End Sub
End Class
