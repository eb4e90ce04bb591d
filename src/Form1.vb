' A Windows Forms window that gathers PDF files into a list view and merges them into one output
' PDF. Each row's Text holds its 1-based position number, its subitems show the path and page
' count, and its Tag holds the path. Adding, deleting and renumbering rows all end in
' ResortInputList, which reorders the rows to match those numbers. Renumbering by label edit
' defers that reorder to tmrSort. doMerge then walks the rows in their displayed order and copies
' every page into the output file through PdfCopy.
Imports System.IO
Imports iTextSharp.text.pdf
Imports iTextSharp.text

Public Class Form1

    ''' <summary>
    ''' Opens a multi-select dialog and appends each chosen path in the order the dialog returns
    ''' them.
    ''' </summary>
    Private Sub cmdAddFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddFiles.Click
        Dim strFileName As String
        diagFile.Title = "Select PDF files to merge"
        diagFile.FileName = ""
        diagFile.Multiselect = True
        diagFile.Filter = "PDF Files (*.PDF)|*.PDF|All Files (*.*)|*.*"
        If diagFile.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            For Each strFileName In diagFile.FileNames
                AddNewFileToInput(strFileName)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Opens the file with PdfReader only to read its page count. Nothing here catches an exception
    ''' from PdfReader, so it passes up to the caller.
    ''' </summary>
    Private Function AddNewFileToInput(ByVal filePath As String) As Boolean
        Dim pdfParser As New PDFParser(), reader As PdfReader, li As ListViewItem

        reader = New PdfReader(filePath)

        ' The new row is numbered Count + 1. With three rows, for example, it gets "4", which
        ' keeps the numbers running 1..n as ResortInputList expects.
        li = lstPDFInput.Items.Add((lstPDFInput.Items.Count + 1).ToString())
        li.SubItems.Add(filePath)
        li.SubItems.Add(reader.NumberOfPages.ToString())
        ' doMerge reads the source path from Tag, not from the subitem.
        li.Tag = filePath
        ResortInputList()
    End Function

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        lstPDFInput.Items.Clear()
    End Sub

    Private Sub lstPDFInput_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lstPDFInput.ItemDrag

    End Sub

    Private Sub cmdBrowseDest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseDest.Click
        diagSave.Title = "Save PDF as ..."

        diagSave.Filter = "PDF File (*.PDF)|*.PDF"

        ' This handler only fills the text box; doMerge reads whatever text is there when the
        ' merge starts.
        If diagSave.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtOutputFile.Text = diagSave.FileName()
        End If
    End Sub

    Private Sub cmdStartMerge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStartMerge.Click
        Dim errMsg As String = ""

        If lstPDFInput.Items.Count < 1 Then
            MsgBox("No input files!")
            Exit Sub
        End If

        ' doMerge writes any exception message into errMsg through its ByRef parameter.
        If doMerge(txtOutputFile.Text, errMsg) = True Then
            MsgBox("PDF files merged successfully!", MsgBoxStyle.Information)
        Else
            MsgBox("Could not merge PDF files:" & errMsg)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only after every page of every listed file is copied and the output document is
    ''' closed; on an exception it stores the message and returns False. The output file is created
    ''' or truncated before any input is read.
    ''' </summary>
    Private Function doMerge(ByVal outputFile As String, ByRef errMsg As String) As Boolean
        Dim retval As Boolean = False, fs As FileStream, i As Integer, srcReader As PdfReader, li As ListViewItem
        Dim srcDoc As Document
        Dim dstDoc As Document

        Try
            dstDoc = New Document()

            Dim page As PdfImportedPage

            fs = New FileStream(outputFile, FileMode.Create)
            ' dstDoc is opened only after the PdfCopy writer is attached to it and the stream.
            Dim writer As PdfCopy = New PdfCopy(dstDoc, fs)
            dstDoc.Open()

            ' Rows are taken in current list order, which ResortInputList keeps in step with the
            ' position numbers.
            For Each li In lstPDFInput.Items()

                srcReader = New PdfReader(li.Tag.ToString())

                ' srcDoc is sized from the first page, including rotation; the pages themselves go
                ' straight to the writer.
                srcDoc = New Document(srcReader.GetPageSizeWithRotation(1))

                srcDoc.Open()

                ' PDF page numbers start at 1.
                For i = 1 To srcReader.NumberOfPages
                    page = writer.GetImportedPage(srcReader, i)
                    writer.AddPage(page)

                Next

                srcDoc.Close()

            Next

            ' Closing dstDoc completes the output; Finally closes the stream on failure as well.
            dstDoc.Close()
            retval = True
        Catch ex As Exception
            errMsg = ex.Message()
        Finally
            If Not fs Is Nothing Then fs.Close()
        End Try

        Return retval

    End Function

    ''' <summary>
    ''' An edit of the number column swaps positions. With rows 1..4, typing "1" on row 3 makes the
    ''' old row 1 become 3 and the edited row become 1.
    ''' </summary>
    Private Sub lstPDFInput_AfterLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lstPDFInput.AfterLabelEdit
        Dim changeIndex As Integer

        ' A Nothing label means the user left the edit without changing the text.
        If e.Label Is Nothing Then
            e.CancelEdit = True

            Exit Sub
        End If

        If Not IsNumeric(e.Label) Then
            e.CancelEdit = True

            Exit Sub
        End If

        Dim oldIndex As Integer = CInt(lstPDFInput.Items(e.Item()).Text())
        changeIndex = CInt(e.Label)

        ' The number is clamped to 1..Count, so typing "9" with four rows gives 4.
        If changeIndex > lstPDFInput.Items.Count() Then
            changeIndex = lstPDFInput.Items.Count()
        End If
        If changeIndex < 1 Then changeIndex = 1

        For Each li As ListViewItem In lstPDFInput.Items()
            If li.Text = CStr(changeIndex) Then
                li.Text = oldIndex
                Exit For
            End If

        Next

        ' The edit is cancelled so the ListView does not replace the Text set on the next line
        ' with the raw typed label.
        e.CancelEdit = True

        lstPDFInput.Items(e.Item()).Text = changeIndex

        'Timer will trigger the actual re-sort
        tmrSort.Enabled = True
    End Sub

    ''' <summary>
    ''' Finally turns the timer off, so the resort runs once per edit even if it throws.
    ''' </summary>
    Private Sub tmrSort_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSort.Tick
        Try
            ResortInputList()
        Finally
            tmrSort.Enabled = False
        End Try

    End Sub

    ''' <summary>
    ''' For each number k from 1 to Count, collects the rows whose Text equals k into a SortedList,
    ''' then clears the list and re-adds them by key. A row whose number falls outside 1..Count is
    ''' dropped. Two rows with the same number make SortedList.Add throw.
    ''' </summary>
    Sub ResortInputList()
        Dim newList As New SortedList()
        Dim i As Integer = 0
        Dim maxItms As Integer

        While i < lstPDFInput.Items.Count()
            i += 1
            For Each sli As ListViewItem In lstPDFInput.Items
                If sli.Text = CStr(i) Then
                    newList.Add(i, sli)
                End If
            Next
        End While

        maxItms = lstPDFInput.Items.Count()
        lstPDFInput.Items.Clear()
        For i = 1 To maxItms
            ' The SortedList indexer returns Nothing for a number that no row holds, so that gap
            ' is skipped.
            If Not newList(i) Is Nothing Then
                lstPDFInput.Items.Add(CType(newList(i), ListViewItem))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Removes the first selected row and shifts higher numbers down. Deleting row 2 of 4 renumbers
    ''' 3 and 4 to 2 and 3.
    ''' </summary>
    Private Sub cmdDelItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelItem.Click
        If lstPDFInput.SelectedItems.Count = 0 Then Exit Sub

        Dim li As ListViewItem, delIdx As Integer = CInt(lstPDFInput.SelectedItems(0).Text())

        lstPDFInput.SelectedItems(0).Remove()

        For Each li In lstPDFInput.Items
            If CInt(li.Text()) > delIdx Then
                li.Text = CInt(li.Text()) - 1
            End If
        Next

        ResortInputList()
    End Sub

    Private Sub lstPDFInput_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstPDFInput.KeyUp
        If e.KeyCode = Keys.Delete Then
            ' Passes Nothing as the event args; the delete handler does not read them.
            cmdDelItem_Click(sender, Nothing)
        End If
    End Sub

    Public Sub CmdStartMergeClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Public Sub LblAboutClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim aboutLink As New Process, aboutParams As New ProcessStartInfo

        ' The link is opened through the shell's default handler.
        aboutParams.UseShellExecute = True
        aboutParams.FileName = "http://www.norratro.example/contact.asp"
        aboutLink.StartInfo = aboutParams
        aboutLink.Start()
    End Sub


    ''' <summary>
    ''' Adds every *.PDF file under the chosen folder and its subfolders. Any dialog result other
    ''' than Cancel goes ahead.
    ''' </summary>
    Public Sub CmdAddDirClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dlg As New FolderBrowserDialog(), strFile As String

        dlg.SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.Cancel Then
            For Each strFile In My.Computer.FileSystem.GetFiles(dlg.SelectedPath, FileIO.SearchOption.SearchAllSubDirectories, New String() {"*.PDF"})
                AddNewFileToInput(strFile)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shows the hand cursor over the about label; LblAboutMouseLeave restores the default.
    ''' </summary>
    Public Sub LblAboutMouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.Cursor = Cursors.Hand
    End Sub

    Public Sub LblAboutMouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.Default()
    End Sub
End Class
