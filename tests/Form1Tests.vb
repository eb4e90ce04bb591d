''' <summary>
''' Works through a real Form1's own handlers; the Private ones are reached by reflection.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' A fresh random folder under the temp path for each test instance; Dispose deletes it
    ''' recursively with every PDF written into it.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly form As New PDFMerger.Form1()
    Private ReadOnly a, b, c As String

    Public Sub New()
        Directory.CreateDirectory(folder)
        ' Each source gets its own page size, so a merged page's width shows which file it came
        ' from.
        a = MakePdf("a.pdf", 2, PageSize.A5)
        b = MakePdf("b.pdf", 3, PageSize.A4)
        c = MakePdf("c.pdf", 1, PageSize.LETTER)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        Directory.Delete(folder, True)
    End Sub

    Private Function MakePdf(ByVal name As String, ByVal pages As Integer, ByVal size As Rectangle) As String
        ' The writer is bound to doc, and doc.Close writes the PDF out; the stream is closed after
        ' it.
        Dim file As String = Path.Combine(folder, name), doc As New Document(size), fs As New FileStream(file, FileMode.Create)
        PdfWriter.GetInstance(doc, fs)
        doc.Open()
        For i As Integer = 1 To pages
            ' Each pass yields one page, so the page-count column should equal pages.
            doc.NewPage()
            doc.Add(New Paragraph("Page " & i))
        Next
        doc.Close()
        fs.Close()
        Return file
    End Function

    Private Function CallForm(ByVal name As String, ByVal ParamArray args() As Object) As Object
        ' Finds a private instance method by name and runs it on form. An exception thrown inside
        ' arrives wrapped in TargetInvocationException, and ByRef arguments are copied back into
        ' args.
        Return GetType(PDFMerger.Form1).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, args)
    End Function

    Private ReadOnly Property List As ListView
        Get
            ' Find searches nested controls; indexing (0) throws if no control has that name.
            Return CType(form.Controls.Find("lstPDFInput", True)(0), ListView)
        End Get
    End Property

    Private Sub Add(ByVal ParamArray files() As String)
        For Each file As String In files
            CallForm("AddNewFileToInput", file)
        Next
    End Sub

    ''' <summary>Each row as its number and the path in its Tag, in display order.</summary>
    Private Function Rows() As String()
        ' Text holds the row's number and Tag holds the file path.
        Return List.Items.Cast(Of ListViewItem)().Select(Function(li) li.Text & " " & li.Tag.ToString()).ToArray()
    End Function

    Private Function EditNumber(ByVal row As Integer, ByVal label As String) As LabelEditEventArgs
        Dim e As New LabelEditEventArgs(row, label)
        ' The handler may set CancelEdit on e, so e is returned for the test to inspect.
        CallForm("lstPDFInput_AfterLabelEdit", List, e)
        Return e
    End Function

    Private Sub PressDelete()
        CallForm("lstPDFInput_KeyUp", List, New KeyEventArgs(Keys.Delete))
    End Sub

    <Fact>
    Public Sub AddFileShowsNumberPathAndPageCount()
        Add(a, b)
        ' Numbers follow the order of adding; sub-item 1 is the path and sub-item 2 is the page
        ' count.
        Assert.Equal({"1 " & a, "2 " & b}, Rows())
        Assert.Equal({a, "2"}, {List.Items(0).SubItems(1).Text, List.Items(0).SubItems(2).Text})
        Assert.Equal({b, "3"}, {List.Items(1).SubItems(1).Text, List.Items(1).SubItems(2).Text})

        Dim notPdf As String = Path.Combine(folder, "text.pdf")
        File.WriteAllText(notPdf, "not a PDF")
        ' A text file with a .pdf name makes the handler throw, and no row is added.
        Assert.Throws(Of TargetInvocationException)(Sub() Add(notPdf))
        Assert.Equal(2, List.Items.Count)
    End Sub

    <Fact>
    Public Sub MergeWritesThePagesInListOrder()
        Add(b, a)
        ' args(1) receives the error message by reference and becomes the assert message on
        ' failure.
        Dim output As String = Path.Combine(folder, "out.pdf"), args() As Object = {output, ""}
        Assert.True(CallForm("doMerge", args), args(1))

        Dim reader As New PdfReader(output)
        Dim widths = Enumerable.Range(1, reader.NumberOfPages).Select(Function(p) reader.GetPageSize(p).Width)
        ' Adding b before a gives three A4 widths followed by two A5 widths.
        Assert.Equal({PageSize.A4.Width, PageSize.A4.Width, PageSize.A4.Width, PageSize.A5.Width, PageSize.A5.Width}, widths)
        reader.Close()

        args = {"", ""}
        Assert.False(CallForm("doMerge", args))
        Assert.NotEmpty(args(1).ToString())

        File.WriteAllText(a, "no longer a PDF")
        args = {output, ""}
        Assert.False(CallForm("doMerge", args))
        ' Opening the output with FileShare.None succeeds only if the failed merge left no handle
        ' open on it.
        File.Open(output, FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
    End Sub

    <Fact>
    Public Sub EditedNumberSwapsWithItsHolderAndTheResortFollows()
        Add(a, b, c)
        Assert.True(EditNumber(2, "1").CancelEdit)
        ' Row 2 (c) takes 1, and a, which held 1, takes c's old 3. Rows keep their place until
        ' ResortInputList sorts them by number.
        Assert.Equal({"3 " & a, "2 " & b, "1 " & c}, Rows())
        form.ResortInputList()
        Assert.Equal({"1 " & c, "2 " & b, "3 " & a}, Rows())
    End Sub

    <Fact>
    Public Sub EditedNumberIsClampedToTheList()
        Add(a, b, c)
        ' 7 is clamped to the count, 3, so a gets 3 and c gets a's 1. Then 0 is clamped to 1, so b
        ' gets 1 and c gets 2.
        EditNumber(0, "7")
        Assert.Equal({"3 " & a, "2 " & b, "1 " & c}, Rows())
        EditNumber(1, "0")
        Assert.Equal({"3 " & a, "1 " & b, "2 " & c}, Rows())
    End Sub

    <Fact>
    Public Sub EditThatIsNoNumberIsCancelled()
        Add(a, b)
        Assert.True(EditNumber(1, "first").CancelEdit)
        Assert.True(EditNumber(1, Nothing).CancelEdit)
        Assert.Equal({"1 " & a, "2 " & b}, Rows())
    End Sub

    <Fact>
    Public Sub DeleteKeyRemovesTheSelectedRowAndClosesTheGap()
        form.Show()
        Add(a, b, c)
        ' With no row selected, Delete removes nothing.
        PressDelete()
        Assert.Equal(3, List.Items.Count)
        List.Items(1).Selected = True
        PressDelete()
        ' Removing row 2 renumbers c from 3 to 2.
        Assert.Equal({"1 " & a, "2 " & c}, Rows())
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheList()
        Add(a, b)
        CallForm("cmdClear_Click", form, EventArgs.Empty)
        Assert.Empty(List.Items)
    End Sub
End Class
