' Searches a folder tree for duplicate files from a Windows form. Files that pass the mask, size,
' hidden-attribute and word filters are written to a sorted list as size-prefixed entries.
' Neighbouring entries of equal size are collected as candidates, and each candidate gets a CRC-32
' checksum so that repeated values count as confirmed duplicates. The two word lists are kept in
' list boxes that are saved to and reloaded from text files beside the executable, and each list
' is joined into one lowercase string when a search starts. Long loops call Application.DoEvents
' so the form stays responsive and the cancel button can set IS_CANCELED, which every stage polls.
' Results are left in DLIST, DUPLICATE_HASHES_ONLY and CONFIRMED_DUPES before the ManageDupes
' dialog opens.
Imports System.IO


Public Class Main
    Public TOTAL_RESULTS As Integer = 0
    ''' <summary>
    ''' Counts the files that passed every filter in the current search; it is reset when a search
    ''' starts and shown as the right-hand number in lDupes.
    ''' </summary>
    Public TOTAL_FILES_PROCESSED As Integer = 0
    ''' <summary>
    ''' Required-word list file, stored next to the executable; SaveRequiredWords writes it and the
    ''' form's load reads it.
    ''' </summary>
    Public chkFile1 As String = Application.StartupPath + "\chkfile1.txt"
    ''' <summary>
    ''' Ignored-word list file, kept in the same way through SaveIgnoredWords and LoadIgnoredWords.
    ''' </summary>
    Public chkFile2 As String = Application.StartupPath + "\chkfile2.txt"
    ''' <summary>
    ''' Cleared when a search starts and set by Button4; the collection, size-matching and hashing
    ''' loops test it, and they only see the change because they call DoEvents.
    ''' </summary>
    Public IS_CANCELED As Boolean = False

    ''' <summary>
    ''' The option boxes are filled before their indexes are set, which gives the defaults of 100 KB
    ''' minimum and 10000 KB maximum; On Error Resume Next lets the remaining steps run if one of
    ''' them fails.
    ''' </summary>
    Private Sub Main_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        INIT_OBRILIN()

        DEPTH.Items.Add("Include All Subdirectories")
        DEPTH.Items.Add("Base Directory Only")
        DEPTH.SelectedIndex = 0

        SIZEMIN.Items.Add("0")
        SIZEMIN.Items.Add("10")
        SIZEMIN.Items.Add("100")
        SIZEMIN.Items.Add("1000")

        SIZEMAX.Items.Add("All")
        SIZEMAX.Items.Add("1000")
        SIZEMAX.Items.Add("5000")
        SIZEMAX.Items.Add("10000")
        SIZEMAX.Items.Add("100000")

        SIZEMIN.SelectedIndex = 2
        SIZEMAX.SelectedIndex = 3

        Say("Ready to Search.")

        ' Restores the base directory that the last search saved with RegSave, or the default path
        ' if none was saved.
        tBASE.Text = RegLoad("basedir", "C:\my files\")

        LoadRequiredWords()
        LoadIgnoredWords()
    End Sub

    Private Sub lblURL_Click(sender As System.Object, e As System.EventArgs) Handles lblURL.Click
        OPEN_ORDERING_URL()
    End Sub

    Private Sub ORDERBUTTON_Click(sender As System.Object, e As System.EventArgs) Handles ORDERBUTTON.Click
        OPEN_ORDERING_URL()
    End Sub


    ''' <summary>
    ''' The newest message goes to the top. When an insert makes 1001 items, index 1000, the oldest,
    ''' is removed, so the log stays at 1000 lines; DoEvents repaints it during long loops.
    ''' </summary>
    Public Sub Say(s As String)
        On Error Resume Next

        RESULTS.Items.Insert(0, TimeOfDay.ToLongTimeString + " - " + s)
        Dim MAXRESULTS As Integer = 1000
        If RESULTS.Items.Count > MAXRESULTS Then
            RESULTS.Items.RemoveAt(MAXRESULTS)
        End If
        Application.DoEvents()
    End Sub

    Private Sub RESULTS_DoubleClick(sender As System.Object, e As System.EventArgs) Handles RESULTS.DoubleClick
        Button1.PerformClick()
    End Sub

    Private Sub RESULTS_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles RESULTS.SelectedIndexChanged
    End Sub

    Private Sub chkRecursive_CheckedChanged(sender As System.Object, e As System.EventArgs)
    End Sub

    Private Sub chkRecursive_ClientSizeChanged(sender As System.Object, e As System.EventArgs)
    End Sub


    Private Sub HScrollBar1_Scroll(sender As System.Object, e As System.Windows.Forms.ScrollEventArgs)
    End Sub

    Private Sub Button1_Click_1(sender As System.Object, e As System.EventArgs)
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        On Error Resume Next

        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            tBASE.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        On Error Resume Next

        ' Input is trimmed and a blank entry adds nothing; the list is saved right after each
        ' addition, and repeated words are accepted as they are.
        Dim sInput As String = Trim(InputBox("Only add files and folders that contain:"))
        If Trim(sInput) = "" Then Exit Sub

        R.Items.Add(sInput)

        SaveRequiredWords()
    End Sub

    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click
        On Error Resume Next

        Dim sInput As String = Trim(InputBox("Ignore files and folders that contain:"))
        If Trim(sInput) = "" Then Exit Sub

        R2.Items.Add(sInput)

        SaveIgnoredWords()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        DeleteSelectedRequiredWord()
    End Sub

    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        DeleteSelectedIgnoredWord()
    End Sub

    ''' <summary>
    ''' With nothing selected the list's Text is empty, so the method exits before asking. The list
    ''' is saved even when the user answers No, which just rewrites the same contents.
    ''' </summary>
    Public Sub DeleteSelectedRequiredWord()
        On Error Resume Next

        Dim sItem As String = Trim(Get_Part(R.Text, "<>", 1))
        If sItem = "" Then Exit Sub

        If MsgBox("Would you like to remove this item?" + vbCrLf + vbCrLf + sItem, MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "Remove") = MsgBoxResult.Yes Then
            R.Items.RemoveAt(R.SelectedIndex)
        End If

        SaveRequiredWords()
    End Sub

    Public Sub DeleteSelectedIgnoredWord()
        On Error Resume Next

        Dim sItem As String = Trim(Get_Part(R2.Text, "<>", 1))
        If sItem = "" Then Exit Sub

        If MsgBox("Would you like to remove this item?" + vbCrLf + vbCrLf + sItem, MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "Remove") = MsgBoxResult.Yes Then
            R2.Items.RemoveAt(R2.SelectedIndex)
        End If

        SaveIgnoredWords()
    End Sub

    ''' <summary>
    ''' Each item is followed by "&lt;&lt;&lt;###&gt;&gt;&gt;", the last one included: "a","b" gives
    ''' "a&lt;&lt;&lt;###&gt;&gt;&gt;b&lt;&lt;&lt;###&gt;&gt;&gt;". An empty list writes an empty
    ''' file, so removing the last word clears it.
    ''' </summary>
    Public Sub SaveRequiredWords()
        On Error Resume Next

        Dim s As String = ""
        If R.Items.Count = 0 Then
        Else
            For i As Integer = 0 To R.Items.Count - 1
                s = s + R.Items(i).ToString + "<<<###>>>"
            Next
        End If
        SaveTextToFile(s, chkFile1, "", False, False)
    End Sub

    ''' <summary>
    ''' Splitting the saved text gives "a","b","" and the length check drops the trailing empty
    ''' piece; items are appended, so a second call would add every word again.
    ''' </summary>
    Public Sub LoadRequiredWords()
        On Error Resume Next

        If Not File.Exists(chkFile1) Then Exit Sub
        Dim sData As String = GetFileContents(chkFile1, "")
        Dim lines() As String
        Dim line As String = ""
        lines = Split(sData, "<<<###>>>")
        For i As Integer = 0 To UBound(lines)
            line = lines(i)
            If Len(line) > 0 Then
                R.Items.Add(line)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same format as SaveRequiredWords, written to chkFile2.
    ''' </summary>
    Public Sub SaveIgnoredWords()
        On Error Resume Next

        Dim s As String = ""
        If R2.Items.Count = 0 Then
        Else
            For i As Integer = 0 To R2.Items.Count - 1
                s = s + R2.Items(i).ToString + "<<<###>>>"
            Next
        End If
        SaveTextToFile(s, chkFile2, "", False, False)
    End Sub

    ''' <summary>
    ''' Same parsing as LoadRequiredWords, filling R2.
    ''' </summary>
    Public Sub LoadIgnoredWords()
        On Error Resume Next
        If Not File.Exists(chkFile2) Then Exit Sub
        Dim sData As String = GetFileContents(chkFile2, "")
        Dim lines() As String
        Dim line As String = ""
        lines = Split(sData, "<<<###>>>")
        For i As Integer = 0 To UBound(lines)
            line = lines(i)
            If Len(line) > 0 Then
                R2.Items.Add(line)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Puts "&lt;&amp;#" only between items, e.g. "a&lt;&amp;#b"; Button3 lowercases the result and
    ''' splits it back apart, and an empty list returns "", which turns required-word filtering off.
    ''' </summary>
    Function REQUIRED_STRING() As String
        On Error Resume Next

        If R.Items.Count < 1 Then Return ""
        Dim s As String = ""
        For i As Integer = 0 To R.Items.Count - 1
            s = s + R.Items(i).ToString
            If i < R.Items.Count - 1 Then s = s + "<&#"
        Next

        Return s
    End Function

    ''' <summary>
    ''' Same joining as REQUIRED_STRING for the ignored list; "" turns ignored-word filtering off.
    ''' </summary>
    Function IGNORED_STRING() As String
        On Error Resume Next

        If R2.Items.Count < 1 Then Return ""
        Dim s As String = ""
        For i As Integer = 0 To R2.Items.Count - 1
            s = s + R2.Items(i).ToString
            If i < R2.Items.Count - 1 Then s = s + "<&#"
        Next

        Return s
    End Function

    Private Sub R_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles R.KeyDown
        If e.KeyCode = Keys.Delete Then DeleteSelectedRequiredWord()
    End Sub

    Private Sub R2_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles R2.KeyDown
        If e.KeyCode = Keys.Delete Then DeleteSelectedIgnoredWord()
    End Sub


    ''' <summary>
    ''' Runs the whole search on the UI thread in three stages: collect matching files into FLIST,
    ''' gather equal-size neighbours into DLIST, then checksum DLIST. A cancel at any stage jumps to
    ''' DONE, which only resets the buttons.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        On Error Resume Next

        IS_CANCELED = False

        Dim sBase As String = ""
        Dim sPrintableDir As String = ""
        Dim bCanContinue As Boolean = False
        Dim bHazDirectories As Boolean = True
        Dim sExt As String = ""

        sBase = tBASE.Text
        ' A trailing separator is appended; the following replace handles paths that already ended
        ' in one. It starts after the first character, so a network path keeps its leading "\\".
        sBase = sBase + "\"
        sBase = Mid(sBase, 1, 1) + ReplaceAnyCase(Mid(sBase, 2), "\\", "\")

        If Directory.Exists(sBase) Then bCanContinue = True

        If Not bCanContinue Then
            MsgBox("Base Directory not found!" + vbCrLf + vbCrLf + sBase, MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If

        ' The "Base Directory Only" choice is found by the substring " only" in Common.I of the
        ' combo text, and it turns off the subfolder scan.
        If InStr(Common.I(DEPTH.Text), " only") > 0 Then
            bHazDirectories = False
        End If

        ' Wraps the mask in wildcards, so ".jpg" becomes "*.jpg*"; an empty mask becomes "*",
        ' which the second check leaves alone.
        sExt = Trim(tMask.Text)
        If Last_Char(sExt) <> "*" Then sExt = sExt + "*"
        If Mid(sExt, 1, 1) <> "*" Then sExt = "*" + sExt


        Say("Starting search for duplicate files...")
        Say("Base Directory: " + sBase)
        ' Start stays disabled while the search runs, because DoEvents would otherwise let a
        ' second click start a nested search; the cancel button is enabled for that time.
        Button3.Enabled = False
        Button4.Enabled = True
        ' Saved before any files are read, so a search that is later canceled still remembers its
        ' base directory.
        RegSave("basedir", tBASE.Text)

        Label10.Text = "Searching Files"
        TOTAL_FILES_PROCESSED = 0
        CONFIRMED_DUPES = 0
        lDupes.Text = "0 / 0"
        Application.DoEvents()

        Dim di As DirectoryInfo
        Dim fi As FileInfo
        Dim sPath As String = ""

        Dim fsize_min As Double
        Dim fsize_max As Double
        Dim fsize_hashlimit As Double

        Dim sPaddedSize As String
        Dim sLine As String
        Dim FOLDERS() As String

        Dim bHasRequiredWords As Boolean = False
        Dim bHasIgnoredWords As Boolean = False
        Dim sCrc32 As String
        Dim LOOP1 As Integer

        Dim sWord As String = ""
        Dim IGNOREDWORDS() As String

        ' Lowercased so comparisons with LCase(fi.Name) ignore case; an empty list splits to one
        ' empty element, which the sWord <> "" checks skip.
        Dim sREQUIRED As String = LCase(REQUIRED_STRING)
        Dim sIGNORED As String = LCase(IGNORED_STRING)


        If Len(sREQUIRED) > 0 Then bHasRequiredWords = True
        If Len(sIGNORED) > 0 Then bHasIgnoredWords = True

        Dim REQUIREDWORDS() As String = Split(sREQUIRED, "<&#")

        IGNOREDWORDS = Split(sIGNORED, "<&#")

        ' Commas are removed so that Val reads "10,000" as 10000 instead of 10.
        SIZEMAX.Text = ReplaceAnyCase(SIZEMAX.Text, ",", "")
        SIZEMIN.Text = ReplaceAnyCase(SIZEMIN.Text, ",", "")

        ' The boxes hold KB, so "100" gives 102400 bytes. "All", zero, or a non-numeric maximum
        ' (Val gives 0) means no upper bound, and the minimum is raised to 2 bytes, so empty and
        ' one-byte files are never compared.
        fsize_min = 0
        fsize_max = 1000000000000000000
        fsize_min = Val(SIZEMIN.Text) * 1024
        If Common.I(SIZEMAX.Text) = "all" Then
        Else
            fsize_max = Val(SIZEMAX.Text) * 1024
        End If
        If fsize_max = 0 Then fsize_max = 1000000000000000000
        If fsize_min < 2 Then fsize_min = 2

        ' Each entry starts with the size padded with zeros to MAXBYTECHARS digits, so text order
        ' matches size order and equal sizes end up next to each other; unpadded, "1500" would
        ' sort before "900".
        FLIST = New ListBox
        FLIST.Sorted = True

        Say("Searching: " + Dir())

        di = New DirectoryInfo(sBase)

        ' The base folder is scanned first, whatever depth is chosen; getAllFolders returns only
        ' the folders below it.
        Dim diar As FileInfo() = di.GetFiles(sExt)

        For Each fi In diar
            If fi.Length > fsize_max Then Continue For
            If fi.Length < fsize_min Then Continue For
            If Not IsPrintableFile(fi) Then Continue For

            ' Cancellation is checked only for files that have already passed the size and hidden
            ' filters.
            If IS_CANCELED Then
                Say("Duplicate search was canceled.")
                GoTo DONE
            End If

            ' Every nonempty required word must appear in the file name, not in its folder path,
            ' and one missing word skips the file; after that, any ignored word found in the name
            ' skips it.
            If bHasRequiredWords Then
                For iWord As Integer = 0 To UBound(REQUIREDWORDS)
                    sWord = Trim(REQUIREDWORDS(iWord))
                    If sWord <> "" Then
                        If InStr(LCase(fi.Name), sWord) = 0 Then GoTo NEXTFILE1
                    End If
                Next
            End If

            If bHasIgnoredWords Then
                For iWord As Integer = 0 To UBound(IGNOREDWORDS)
                    sWord = Trim(IGNOREDWORDS(iWord))
                    If sWord <> "" Then
                        If InStr(LCase(fi.Name), sWord) > 0 Then GoTo NEXTFILE1
                    End If
                Next
            End If

            TOTAL_FILES_PROCESSED = TOTAL_FILES_PROCESSED + 1

            ' Entries take the form "paddedSize*fullPath"; later stages split on "*", a character
            ' Windows file names cannot contain.
            sPaddedSize = fi.Length.ToString().PadLeft(MAXBYTECHARS, "0"c)

            FLIST.Items.Add(sPaddedSize + "*" + fi.FullName)
NEXTFILE1:
        Next

        ' Files in the base folder update the counter once, here; files in subfolders update it
        ' after each addition.
        lDupes.Text = "... / " + CStr(TOTAL_FILES_PROCESSED)
        Application.DoEvents()

        If Not bHazDirectories Then GoTo SKIPPARSING1

        Say("PLEASE WAIT while directories are detected...")
        Say("This may take a while for large structures or for complete drives...")

        ' getAllFolders walks the whole tree before any subfolder is scanned, so on large drives
        ' nothing else happens for a while.
        FOLDERS = getAllFolders(sBase)

        sPrintableDir = ""

        For LOOP1 = 0 To UBound(FOLDERS)
            sPrintableDir = Trim(FOLDERS(LOOP1))
            ' Recycle-bin paths are skipped, matched through Common.I as in getAllFolders.
            If InStr(Common.I(sPrintableDir), "recycle.bin") > 0 Then
                Continue For
            End If

            Say("Searching: " + sPrintableDir)

            If sPrintableDir <> "" Then
                sPrintableDir = sPrintableDir + "\"
                ' Same trailing-separator normalisation as for the base folder.
                sPrintableDir = Mid(sPrintableDir, 1, 1) + ReplaceAnyCase(Mid(sPrintableDir, 2), "\\", "\")

                di = New DirectoryInfo(sPrintableDir)

                ' A folder that cannot be read leaves this empty list, not the previous folder's files.
                diar = New FileInfo() {}
                diar = di.GetFiles(sExt)

                For Each fi In diar
                    If fi.Length > fsize_max Then Continue For
                    If fi.Length < fsize_min Then Continue For
                    If Not IsPrintableFile(fi) Then Continue For

                    If IS_CANCELED Then
                        Say("Duplicate search was canceled.")
                        GoTo DONE
                    End If

                    If bHasRequiredWords Then
                        For iWord As Integer = 0 To UBound(REQUIREDWORDS)
                            sWord = Trim(REQUIREDWORDS(iWord))
                            If sWord <> "" Then
                                If InStr(LCase(fi.Name), sWord) = 0 Then GoTo NEXTFILE2
                            End If
                        Next
                    End If

                    If bHasIgnoredWords Then
                        For iWord As Integer = 0 To UBound(IGNOREDWORDS)
                            sWord = Trim(IGNOREDWORDS(iWord))
                            If sWord <> "" Then
                                If InStr(LCase(fi.Name), sWord) > 0 Then GoTo NEXTFILE2
                            End If
                        Next
                    End If
                    TOTAL_FILES_PROCESSED = TOTAL_FILES_PROCESSED + 1

                    sPaddedSize = fi.Length.ToString().PadLeft(MAXBYTECHARS, "0"c)

                    FLIST.Items.Add(sPaddedSize + "*" + fi.FullName)

                    lDupes.Text = "... / " + CStr(TOTAL_FILES_PROCESSED)
                    Application.DoEvents()
NEXTFILE2:
                Next
            End If
        Next


SKIPPARSING1:

        ' Stage two: only files that share a size with another file can be duplicates.
        Label10.Text = "Estimating Duplicates"
        Application.DoEvents()

        DLIST = New ListBox
        DLIST.Sorted = True

        Dim jj As Integer = 0

        If FLIST.Items.Count = 0 Then GoTo SKIPPARSING2

        Dim sNextSize As String = ""
        Dim sNextLine As String = ""
        Dim sRunSize As String = ""

        ' A run of equal sizes is consumed inside the While. For A, B, C of size 10 and D of size
        ' 20: A–B match, jj=1; A–C match, jj=2; A–D differ, so the While exits and the For moves
        ' to jj=3, which is D.
        For jj = 0 To FLIST.Items.Count - 1
            sLine = FLIST.Items(jj).ToString
            If InStr(sLine, "*") > 0 Then
                While True
                    ' If the last entry is reached inside the loop, no later entry is left to
                    ' compare, so the whole stage ends.
                    If jj = FLIST.Items.Count - 1 Then GoTo GETOUT

                    sRunSize = Mid(sLine, 1, MAXBYTECHARS)

                    sNextLine = FLIST.Items(jj + 1).ToString

                    sNextSize = Mid(sNextLine, 1, MAXBYTECHARS)

                    If (sRunSize = sNextSize) Then
                        ' sLine is added again for each further match in a run;
                        ' AddDupeFileSizeList drops those repeats.
                        AddDupeFileSizeList(sLine)
                        AddDupeFileSizeList(sNextLine)

                        jj = jj + 1

                        ' In the trial, once DLIST holds six or more entries, the ordering page is
                        ' offered and size matching stops, so the remaining files are never
                        ' considered.
                        If IS_TRIAL_VERSION Then
                            If DLIST.Items.Count >= 6 Then
                                If (MsgBox("Demo limits the number of duplicate matches. Upgrade to remove all limits.", vbYesNo + MsgBoxStyle.Information) = vbYes) Then OPEN_ORDERING_URL()
                                GoTo GETOUT
                            End If
                        End If
                    Else
                        Exit While
                    End If
                End While
            End If

            If IS_CANCELED Then
                Say("Duplicate search was canceled.")
                GoTo DONE
            End If

            ' Progress refreshes when jj is a multiple of 20; jumps through runs can step over
            ' some multiples.
            If jj Mod 20 = 0 Then UpdateLData()

        Next

GETOUT:
        Say("Size matched on " + CStr(DLIST.Items.Count) + " files...")

        ' With no candidates, the message suggests subdirectories only when a base-only scan was
        ' chosen, and both the hashing and the dialog are skipped.
        If DLIST.Items.Count = 0 Then
            Say("No need to look further.")
            If bHazDirectories Then
                MsgBox("No duplicates were found (in the specified size range) in this directory:" + vbCrLf + vbCrLf + sBase, MsgBoxStyle.Information, "Notice")
            Else
                MsgBox("No duplicates were found (in the specified size range) in this directory:" + vbCrLf + vbCrLf + sBase + vbCrLf + vbCrLf + "Try including subdirectories for a deeper search.", MsgBoxStyle.Information, "Notice")
            End If
            GoTo SKIPPARSING2
        Else
            Application.DoEvents()
        End If

        Say("Calculating file hashes...")

        ' sALREADYCALCED holds checksums each preceded by ":". Colons on both sides make only
        ' whole values match: with ":1A2B" stored, "A2B" searches for ":A2B:" in ":1A2B:" and is
        ' not found.
        Dim sALREADYCALCED As String = ""

        DUPLICATE_HASHES_ONLY = ""

        Dim ls As String = ""
        Dim i As Integer = 0

        ' Files over 2^30 bytes (1 GiB) are not read; they are marked "UNVERIFIED" instead.
        fsize_hashlimit = (2 ^ 30)

        For i = 0 To DLIST.Items.Count - 1
            ls = DLIST.Items(i).ToString
            If InStr(ls, "*") > 0 Then
                sCrc32 = ""
                ' The path is the second "*" part; after hashing the entry becomes
                ' "size*path*checksum".
                sPath = Get_Part(ls, "*", 2)

                If FileLen(sPath) > fsize_hashlimit Then
                    sCrc32 = "UNVERIFIED"
                Else
                    sCrc32 = GetCRC32(sPath)
                End If

                Say("Calculating hash [" + CStr(i + 1) + " / " + CStr(DLIST.Items.Count) + "]    " + Filename_Only(sPath))
                DLIST.Items(i) = ls + "*" + sCrc32

                ' The first file with a checksum is only recorded; each later file with the same
                ' value counts as confirmed. Three identical files give CONFIRMED_DUPES = 2 and
                ' add the checksum twice to DUPLICATE_HASHES_ONLY. The empty checksum of an
                ' unreadable file confirms nothing.
                If sCrc32 <> "" AndAlso InStr(sALREADYCALCED + ":", ":" + sCrc32 + ":") > 0 Then
                    DUPLICATE_HASHES_ONLY = DUPLICATE_HASHES_ONLY + ":" + sCrc32
                    CONFIRMED_DUPES = CONFIRMED_DUPES + 1
                Else
                    sALREADYCALCED = sALREADYCALCED + ":" + sCrc32
                End If

                If i Mod 10 = 0 Then UpdateLData()

            End If

            If IS_CANCELED Then
                Say("Duplicate search was canceled.")
                GoTo DONE
            End If
        Next

        ' Opens modally and only after hashing finished without a cancel; this method goes on once
        ' the dialog closes.
        ManageDupes.ShowDialog(Me)

SKIPPARSING2:
        Say("Suspected Duplicates: " + CStr(DLIST.Items.Count))

        Say("Search complete!")
DONE:
        Button3.Enabled = True
        Button4.Enabled = False
    End Sub


    ''' <summary>
    ''' Shows the number of size-matched candidates over the number of files that passed the
    ''' filters.
    ''' </summary>
    Public Sub UpdateLData()
        On Error Resume Next

        lDupes.Text = CStr(DLIST.Items.Count) + " / " + CStr(TOTAL_FILES_PROCESSED)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Uses a linear scan for exact text equality, so each add costs time in proportion to the list
    ''' length.
    ''' </summary>
    Public Sub AddDupeFileSizeList(ByVal sLine As String)
        Dim ii As Integer

        If DLIST.Items.Count = 0 Then
        Else
            For ii = 0 To DLIST.Items.Count - 1
                If DLIST.Items(ii).ToString = sLine Then Exit Sub
            Next
        End If
        DLIST.Items.Add(sLine)
    End Sub

    ''' <summary>
    ''' Walks the tree depth-first, listing each subfolder followed by all of its descendants, e.g.
    ''' A, A\x, A\x\y, B. Recycle-bin paths are dropped together with everything beneath them, and
    ''' the array grows by one for each folder.
    ''' </summary>
    Function getAllFolders(ByVal directory As String) As String()
        On Error Resume Next
        Dim DirInfo As New DirectoryInfo(directory)
        Dim Folders(-1) As String
        For Each Dir As DirectoryInfo In DirInfo.GetDirectories
            If InStr(I(Dir.FullName), "recycle.bin") > 0 Then
                Continue For
            End If
            System.Windows.Forms.Application.DoEvents()
            Array.Resize(Folders, Folders.Length + 1)
            Folders(Folders.Length - 1) = Dir.FullName
            For Each strDir As String In getAllFolders(Dir.FullName)
                Array.Resize(Folders, Folders.Length + 1)
                Folders(Folders.Length - 1) = strDir
                ' On cancel, the part of the list built so far is returned; the flag is only
                ' checked after copying a child's folders.
                If IS_CANCELED Then Return Folders
            Next
        Next
        Return Folders
    End Function


    ''' <summary>
    ''' Picks MD5, SHA1 or SHA256 by name, ignoring case; an unknown name shows a message and
    ''' returns False instead of a string. Otherwise it returns lowercase hex read from a stream
    ''' opened with File.OpenRead.
    ''' </summary>
    Function hash_generator(hash_type As String, file_name As String)
        Dim hash As Object
        If hash_type.ToLower = "md5" Then
            hash = System.Security.Cryptography.MD5.Create()
        ElseIf hash_type.ToLower = "sha1" Then
            hash = System.Security.Cryptography.SHA1.Create()
        ElseIf hash_type.ToLower = "sha256" Then
            hash = System.Security.Cryptography.SHA256.Create
        Else
            MsgBox("Unknown type of hash : " & hash_type, vbCritical)
            Return False
        End If

        Dim strmReader As System.IO.FileStream = System.IO.File.OpenRead(file_name)
        strmReader.Position = 0
        Dim hashBytes As Byte() = hash.ComputeHash(strmReader)

        Dim hexadecimal_hash As Object = ByteArrayToHex(hashBytes)
        strmReader.Close()
        Return hexadecimal_hash
    End Function


    ''' <summary>
    ''' Writes two uppercase hex digits per byte and then lowercases them: {10, 255} gives "0AFF",
    ''' then "0aff".
    ''' </summary>
    Function ByteArrayToHex(array() As Byte)
        Dim hex_value As String = ""
        Dim i As Integer
        For i = 0 To array.Length - 1
            hex_value += array(i).ToString("X2")
        Next
        Return hex_value.ToLower
    End Function

    ''' <summary>
    ''' Computes CRC-32 with the reflected polynomial &amp;HEDB88320, starting from all ones and
    ''' inverting the result at the end; the table is rebuilt on every call. Any exception returns
    ''' "", which the caller treats as no checksum.
    ''' </summary>
    Function GetCRC32(ByVal sFileName As String) As String
        Dim FS As FileStream = Nothing
        Try
            FS = New FileStream(sFileName, FileMode.Open, FileAccess.Read, FileShare.Read, 8192)
            ' As an Integer, &HFFFFFFFF is -1, meaning all 32 bits are set.
            Dim CRC32Result As Integer = &HFFFFFFFF
            ' Buffer(4096) has 4097 elements; each read fills at most the first 4096.
            Dim Buffer(4096) As Byte
            Dim ReadSize As Integer = 4096
            Dim Count As Integer = FS.Read(Buffer, 0, ReadSize)
            Dim CRC32Table(256) As Integer
            Dim DWPolynomial As Integer = &HEDB88320
            Dim DWCRC As Integer
            Dim i, j As Integer

            For i = 0 To 255
                DWCRC = i
                For j = 8 To 1 Step -1
                    If (DWCRC And 1) Then
                        ' Integer is signed, so this emulates an unsigned shift right by one:
                        ' clearing the low bit makes the division exact, and the mask clears bit
                        ' 31. For -2 (&HFFFFFFFE), -2 \ 2 = -1, and masking gives &H7FFFFFFF.
                        DWCRC = ((DWCRC And Not &H1) \ 2) And &H7FFFFFFF
                        DWCRC = DWCRC Xor DWPolynomial
                    Else
                        DWCRC = ((DWCRC And Not &H1) \ 2) And &H7FFFFFFF
                    End If
                Next
                CRC32Table(i) = DWCRC
            Next
            While Count > 0
                For i = 0 To Count - 1
                    Dim K As Integer
                    ' K is the low byte of the running CRC XORed with the data byte, always in
                    ' 0–255.
                    K = ((CRC32Result And &HFF) Xor Buffer(i))
                    ' The same emulation as above for a shift right by 8: the low byte is cleared
                    ' so the division is exact, and the mask clears the top byte.
                    CRC32Result = (((CRC32Result And Not &HFF) \ 256) And &HFFFFFF)
                    CRC32Result = CRC32Result Xor CRC32Table(K)
                Next
                Count = FS.Read(Buffer, 0, ReadSize)
            End While
            FS.Dispose()
            ' Hex prints uppercase digits without leading zeros, so a CRC of &H0000ABCD gives
            ' "ABCD"; identical files still give identical strings.
            Return Hex(Not (CRC32Result))
        Catch ex As Exception
            If FS IsNot Nothing Then FS.Dispose()
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Checks only the Hidden attribute; hidden files pass only when chkHidden is ticked.
    ''' </summary>
    Function IsPrintableFile(ByVal fi As FileInfo) As Boolean
        Dim attributes As FileAttributes = fi.Attributes
        If chkHidden.Checked Then
        Else
            If (attributes And FileAttributes.Hidden) > 0 Then Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Resets the mask so that every file name matches.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        tMask.Text = "*"
    End Sub

    ''' <summary>
    ''' Only sets the flag; the running loop stops at its next check, which it reaches because the
    ''' loops call DoEvents.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        IS_CANCELED = True
    End Sub

End Class
