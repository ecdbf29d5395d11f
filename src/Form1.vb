''' <summary>
''' Opens an EPUB file in the AxImageViewer1 control, lets the user move between its pages, and
''' exports the current page's text to a text file. The current page number is kept only in the
''' txtcurrent text box. Every navigation handler writes that box before calling MoveToPage, which
''' reloads that page from the file last chosen in OpenFileDialog1, so a book must be opened before
''' navigating.
''' </summary>
Public Class Form1

    Private Sub btnopen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnopen.Click
        OpenFileDialog1.Filter = "EPUB file|*.epub||"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            AxImageViewer1.PDFUseAdvancedViewer = True

            'Load the first page
            AxImageViewer1.LoadMultiPage(OpenFileDialog1.FileName, 1)
            AxImageViewer1.SetControlFocus()
            'set the totalPage
            txttotalpage.Text = AxImageViewer1.GetTotalPage()
            ' Matches the box to the page just loaded, so the next and previous buttons count from
            ' page 1.
            txtcurrent.Text = 1
        End If
    End Sub

    Private Sub MoveToPage()
        ' The page comes straight from the txtcurrent text, so callers must update the box first.
        AxImageViewer1.LoadMultiPage(OpenFileDialog1.FileName, txtcurrent.Text)
        txttotalpage.Text = AxImageViewer1.GetTotalPage.ToString
    End Sub

    Private Sub btnnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnext.Click
        Dim CurrentPage As Integer
        Dim TotalPage As Integer
        ' Val reads a box without a number, as before any book is opened, as page 0.
        CurrentPage = Val(txtcurrent.Text)
        TotalPage = AxImageViewer1.GetTotalPage
        'Go to the next page
        If (CurrentPage < TotalPage) Then
            CurrentPage = CurrentPage + 1
        Else
            CurrentPage = TotalPage
        End If
        txtcurrent.Text = CurrentPage
        MoveToPage()
        AxImageViewer1.SetControlFocus()
    End Sub

    Private Sub btnprev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprev.Click
        Dim CurrentPage As Integer
        CurrentPage = Val(txtcurrent.Text)
        'Go to the previous page
        If (CurrentPage > 1) Then
            CurrentPage = CurrentPage - 1
        End If
        txtcurrent.Text = CurrentPage
        MoveToPage()
        AxImageViewer1.SetControlFocus()
    End Sub

    Private Sub btnfirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfirst.Click
        txtcurrent.Text = "1"
        MoveToPage()
        AxImageViewer1.SetControlFocus()
    End Sub

    Private Sub btnlast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlast.Click
        txtcurrent.Text = AxImageViewer1.GetTotalPage.ToString
        MoveToPage()
        AxImageViewer1.SetControlFocus()
    End Sub

    Private Sub btnexport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexport.Click
        SaveFileDialog1.Filter = "Text file (*.txt)|*.txt||"
        SaveFileDialog1.DefaultExt = "txt"
        Dim result As Boolean = False
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'Export the current page to text file
            result = AxImageViewer1.PDFExportText(SaveFileDialog1.FileName, Val(txtcurrent.Text), 0)
            If result = True Then
                MessageBox.Show("Export text completed")
            End If
        End If
    End Sub
End Class
