''' <summary>
''' Shows the rows of DLIST whose hash appears in DUPLICATE_HASHES_ONLY and lets the user inspect,
''' open, delete or export them. Each DLIST entry holds size, path and hash joined by "*".
''' RefreshList rebuilds L1 from those entries and clears the detail labels. Selecting a row fills
''' lPath, which OpenDir and the delete button then read. Deleting a file rebuilds the list, and
''' entries whose file no longer exists are dropped.
''' </summary>
Public Class ManageDupes
    Private Sub ManageDupes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        OUTPUTFORMAT.Items.Clear()
        OUTPUTFORMAT.Items.Add(".csv (Excel)")
        OUTPUTFORMAT.Items.Add(".txt (Plain Text)")
        OUTPUTFORMAT.SelectedIndex = 0
        Call RefreshList()
    End Sub
    ''' <summary>
    ''' Divides by 1024 until the value is under 1024; for example, 1536 gives "1.5 KB" and
    ''' 5,000,000 gives 4882.8 then 4.77, so "4.77 MB".
    ''' </summary>
    Function AutoFormatSize(ByVal bytelength As Double) As String
        Dim result As String
        Dim i As Integer
        Dim ByteMagnitudes() As String = {"B", "KB", "MB", "GB"}

        i = 0
        ' AndAlso skips the increment when the size is under 1024, so the index only advances when
        ' a division follows; from 1024 GB up it passes GB once with no division, so GB is the cap.
        While bytelength >= 1024 AndAlso _
            Threading.Interlocked.Increment(i) < ByteMagnitudes.Length
            bytelength /= 1024
        End While
        ' On the final pass i reaches 4, and Math.Min pulls it back to the last index, GB.
        result = String.Format("{0:0.##} {1}", bytelength, ByteMagnitudes(Math.Min(i, ByteMagnitudes.Length - 1)))
        AutoFormatSize = result
    End Function

    Public Sub Deselect()
        lPath.Text = "No File Selected"
        lCopiesFound.Text = 0
        lFileSize.Text = "0"
    End Sub
    Public Sub RefreshList()
        L1.Items.Clear()
        Call Deselect()
        Dim iii As Integer = 0
        Dim entry As String = ""
        Dim row As String = ""
        Dim fs As String = ""
        Dim f As String = ""
        Dim fn As String = ""
        Dim hash As String = ""

        ' Entries without "*" are ignored, and entries whose file is gone jump to NextEntry
        ' without adding a row.
        For iii = 0 To DLIST.Items.Count - 1
            entry = DLIST.Items(iii).ToString
            If InStr(entry, "*") > 0 Then
                fs = Get_Part(entry, "*", 1)
                f = Get_Part(entry, "*", 2)
                hash = Get_Part(entry, "*", 3)
                If System.IO.File.Exists(f) = False Then GoTo NextEntry
                fn = Filename_Only(f)
                ' The double tabs leave empty fields, so split on tabs the row reads hash (1),
                ' size (2), name (4) and path (6).
                row = hash & vbTab & AutoFormatSize(Val(fs)) & vbTab & vbTab & fn & vbTab & vbTab & f
                ' A row is shown only if its hash appears whole in DUPLICATE_HASHES_ONLY, between
                ' ":"s.
                If InStr(DUPLICATE_HASHES_ONLY & ":", ":" & hash & ":") > 0 Then
                    L1.Items.Add(row)
                End If
            End If
NextEntry:
        Next iii
        LCOUNT1.Text = L1.Items.Count
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If L1.Items.Count < 1 Then
            MsgBox("No duplicates to export!", MsgBoxStyle.Information, "Notice")
            Exit Sub
        End If
        Dim inFile As String
        Dim result As Boolean
        Dim ext As String = "csv"
        If InStr(I(OUTPUTFORMAT.Text), ".csv") <> 0 Then ext = "csv"
        If InStr(I(OUTPUTFORMAT.Text), ".txt") <> 0 Then ext = "txt"
        Dim q As Integer

        Select Case ext
            Case "csv"
                SaveFileDialog1.Filter = "CSV Files|*.csv"
            Case "txt"
                SaveFileDialog1.Filter = "Text Files|*.txt"
        End Select

        result = (SaveFileDialog1.ShowDialog() = DialogResult.OK)
        If result = False Then Exit Sub

        inFile = SaveFileDialog1.FileName
        ' Every row below is written by its own SaveTextToFile call, so any old file is deleted
        ' first, and the export stops if that file is still there.
        KillAFile(inFile)
        Application.DoEvents()
        If System.IO.File.Exists(inFile) Then
            MsgBox("Unable to overwrite file:" & vbNewLine & vbNewLine & inFile & vbNewLine & vbNewLine & "It might still be open.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim s As String = ""
        For q = 0 To L1.Items.Count - 1
            s = Trim(L1.Items(q).ToString)
            ' Collapsing the double tabs drops the empty fields, leaving four fields: hash, size,
            ' name, path.
            s = ReplaceAnyCase(s, vbTab & vbTab, vbTab)

            ' This tests the chosen file name, not the format selected in the list.
            If InStr(inFile, ".csv") > 0 Then
                ' Each field is wrapped in quotes and the tabs become commas, so a<tab>b turns
                ' into "a","b".
                s = Chr(34) & ReplaceAnyCase(s, vbTab, Chr(34) & vbTab & Chr(34)) & Chr(34)
                s = ReplaceAnyCase(s, vbTab, ",")
            End If
            If s <> "" Then
                s = s & vbNewLine
                SaveTextToFile(s, inFile, "", True, False)
            End If

        Next q
    End Sub

    Private Sub L1_DoubleClick(sender As Object, e As EventArgs) Handles L1.DoubleClick
        OpenDir()
    End Sub

    Private Sub L1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles L1.SelectedIndexChanged
        On Error Resume Next
        Dim s As String = Trim(L1.Text)
        If InStr(s, vbTab) = 0 Then Exit Sub
        ' Field 6 is the full path and field 2 the formatted size, as laid out in RefreshList.
        Dim path As String = Get_Part(s, vbTab, 6)
        Dim fs As String = Get_Part(s, vbTab, 2)

        lPath.Text = path
        lFileSize.Text = fs
        Dim lookfor As String = Trim(Get_Part(s, vbTab, 1))
        Dim hash As String = ""
        Dim idx As Integer
        Dim total As Integer = 0
        ' The count includes the selected row itself, which is why one fewer is reported as
        ' deletable.
        For idx = 0 To L1.Items.Count - 1
            hash = Trim(Get_Part(L1.Items(idx).ToString, vbTab, 1))
            If I(lookfor) = I(hash) Then total = total + 1
        Next
        lCopiesFound.Text = total & " (" & (total - 1) & " can be deleted.)"

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        OpenDir()
    End Sub
    Public Sub OpenDir()
        On Error Resume Next
        Dim d As String = Trim(lPath.Text)
        ' Cutting off the file name leaves the folder. When no file is selected, the label text
        ' gives no existing directory, so nothing opens.
        d = Mid(d, 1, Len(d) - Len(Filename_Only(d)))

        If System.IO.Directory.Exists(d) Then
            System.Diagnostics.Process.Start(d)
        End If

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        On Error Resume Next
        Dim f As String = lPath.Text
        ' Nothing happens unless lPath holds an existing file, which excludes the "No File
        ' Selected" placeholder.
        If System.IO.File.Exists(f) = False Then Exit Sub
        If chkConfirm.Checked = True Then
            If MsgBox("Would you like to delete this file forever?" & vbNewLine & vbNewLine & f, MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Confirm") = MsgBoxResult.Yes Then
                'keep going

            Else
                Exit Sub
            End If
        End If
        ' The index is saved before the rebuild. After the deleted row is gone, the row above it
        ' is selected, or the first row when it was at the top.
        Dim iii = L1.SelectedIndex
        KillAFile(f)
        Call RefreshList()
        Application.DoEvents()
        iii = iii - 1
        If iii < 0 Then iii = 0
        L1.SelectedIndex = iii
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Call RefreshList()
    End Sub
End Class
