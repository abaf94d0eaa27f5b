Imports System.IO

Public Class MainTests
    ''' <summary>
    ''' Joins every line of the main form's RESULTS log with line feeds, so one Contains check
    ''' covers the whole log.
    ''' </summary>
    Private Shared Function Log(ByVal form As Find_Duplicate_Files.Main) As String
        Return String.Join(vbLf, form.RESULTS.Items.Cast(Of String))
    End Function

    ''' <summary>
    ''' The file names that Manage Duplicate Files listed, in name order; "" when it did not open.
    ''' </summary>
    Private Shared Function Names(ByVal rows As List(Of String)) As String
        If rows Is Nothing Then Return ""
        ' Rows are tab-separated, and the zero-based field 3 is the file name; ordinal order puts
        ' upper case first, so "M2.dat" sorts ahead of "k.txt" and "m.dat".
        Return String.Join(" ", rows.Select(Function(r) Split(r, vbTab)(3)).OrderBy(Function(n) n, StringComparer.Ordinal))
    End Function

    <Fact>
    Public Sub StartShowsTitleLogAndBothWordLists()
        Ui.Run(Sub()
                   ' A saved list ends each word with "<<<###>>>", and Start loads the words into
                   ' R and R2 in file order.
                   File.WriteAllText(Ui.ListFile("chkfile1.txt"), "holiday<<<###>>>photo<<<###>>>")
                   File.WriteAllText(Ui.ListFile("chkfile2.txt"), "thumb<<<###>>>")
                   Dim form = Ui.Start()
                   Assert.Equal("Find Duplicate Files", form.Text)
                   Assert.Contains("Ready to Search.", Log(form))
                   Assert.Equal({"holiday", "photo"}, form.R.Items.Cast(Of String))
                   Assert.Equal({"thumb"}, form.R2.Items.Cast(Of String))
               End Sub)
    End Sub

    <Fact>
    Public Sub SelectPutsTheChosenFolderInTheSearchBox()
        Ui.Run(Sub()
                   Dim form = Ui.Start()
                   Dim folder As String = Ui.NewFolder()
                   form.FolderBrowserDialog1.SelectedPath = folder
                   Ui.Answer(Ui.Reply("OK"))
                   ' Button2 opens the folder browser; the queued OK accepts the preset
                   ' SelectedPath, which then appears in tBASE.
                   form.Button2.PerformClick()
                   Assert.Equal(folder, form.tBASE.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' Add with a word, Add with an empty answer, X answered No, X answered Yes, and a new start.
    ''' </summary>
    Private Shared Sub WordListIsEditedAndKept(ByVal list As Func(Of Find_Duplicate_Files.Main, ListBox), ByVal add As Func(Of Find_Duplicate_Files.Main, Button), ByVal remove As Func(Of Find_Duplicate_Files.Main, Button), ByVal fileName As String)
        Ui.Run(Sub()
                   Dim form = Ui.Start()
                   ' The first Add stores "holiday"; the second answer is only a space, which adds
                   ' nothing, so both the list and its file keep one entry.
                   Ui.Answer(Ui.Reply("OK", "holiday"))
                   add(form).PerformClick()
                   Ui.Answer(Ui.Reply("OK", " "))
                   add(form).PerformClick()
                   Assert.Equal({"holiday"}, list(form).Items.Cast(Of String))
                   Assert.Equal("holiday<<<###>>>", File.ReadAllText(Ui.ListFile(fileName)))

                   ' A fresh start must load the word back from the file that the Add wrote.
                   form = Ui.Start()
                   Assert.Equal({"holiday"}, list(form).Items.Cast(Of String))
                   list(form).SelectedIndex = 0
                   ' Removal asks first: No keeps the word, Yes removes it and rewrites the file
                   ' as empty text.
                   Ui.Answer(Ui.Reply("No"))
                   remove(form).PerformClick()
                   Assert.Equal(1, list(form).Items.Count)
                   Ui.Answer(Ui.Reply("Yes"))
                   remove(form).PerformClick()
                   Assert.Equal(0, list(form).Items.Count)
                   Assert.Equal("", File.ReadAllText(Ui.ListFile(fileName)))
               End Sub)
    End Sub

    <Fact>
    Public Sub OnlyConsiderListIsEditedAndKept()
        ' The required-word list R, added to with Button7 and removed from with Button1, is saved
        ' to chkfile1.txt.
        WordListIsEditedAndKept(Function(f) f.R, Function(f) f.Button7, Function(f) f.Button1, "chkfile1.txt")
    End Sub

    <Fact>
    Public Sub IgnoreListIsEditedAndKept()
        ' The ignored-word list R2, added to with Button10 and removed from with Button9, is saved
        ' to chkfile2.txt.
        WordListIsEditedAndKept(Function(f) f.R2, Function(f) f.Button10, Function(f) f.Button9, "chkfile2.txt")
    End Sub

    <Fact>
    Public Sub FindDuplicatesListsTheEqualFilesAndRemembersTheFolder()
        Ui.Run(Sub()
                   ' a.txt and b.txt sit in separate subfolders and share content; c.txt has their
                   ' size but another checksum, and d.txt has another size, so only the first two
                   ' are listed.
                   Dim folder As String = Ui.MakeFiles("one/a.txt=123456789", "two/b.txt=123456789", "c.txt=987654321", "d.txt=12345")
                   Dim rows = Ui.Search(Ui.Start(), folder)
                   Assert.Equal("a.txt b.txt", Names(rows))
                   ' Each row begins with the CRC-32 in hex, then a tab.
                   Assert.All(rows, Sub(r) Assert.StartsWith("CBF43926" & vbTab, r))
                   ' A new start shows the searched folder again, so the folder was saved between
                   ' runs.
                   Assert.Equal(folder, Ui.Start().tBASE.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub FindDuplicatesReportsAMissingFolderAndNoEqualSizes()
        Ui.Run(Sub()
                   Dim form = Ui.Start()
                   ' A missing folder raises the error before the search starts, so no "Starting
                   ' search" line is logged and Manage Duplicate Files never opens.
                   Assert.Null(Ui.Search(form, Path.Combine(Ui.NewFolder(), "missing")))
                   Assert.StartsWith("Error: Base Directory not found!", Ui.Seen.Single())
                   Assert.DoesNotContain("Starting search", Log(form))

                   ' Two files of different sizes give no size match, and the search ends with the
                   ' "No duplicates" notice.
                   Assert.Null(Ui.Search(form, Ui.MakeFiles("a.txt=12345", "b.txt=123456")))
                   Assert.StartsWith("Notice: No duplicates were found", Ui.Seen.Last())

                   ' A subfolder that cannot be read, here one gone once the first file is listed, adds no file twice.
                   Dim folder As String = Ui.MakeFiles("a/f.txt=12345", "a/b/g.txt=123456")
                   ' Once the progress label reads "... / 1", the deeper subfolder is deleted
                   ' mid-search, and the processed count must stay at 1.
                   AddHandler form.lDupes.TextChanged, Sub() If form.lDupes.Text = "... / 1" Then Directory.Delete(Path.Combine(folder, "a", "b"), True)
                   Assert.Null(Ui.Search(form, folder))
                   Assert.Equal(1, form.TOTAL_FILES_PROCESSED)
               End Sub)
    End Sub

    ''' <summary>
    ''' A checksum that starts a longer one, and files that cannot be read, confirm nothing.
    ''' </summary>
    <Fact>
    Public Sub FindDuplicatesConfirmsOnlyWholeReadableChecksums()
        Ui.Run(Sub()
                   ' CRC-32 401E0EEC, 401E0EEC and 0401E0EE, which Hex gives as 401E0EE.
                   Dim folder As String = Ui.MakeFiles("x.txt=dupe-1837127", "x2.txt=dupe-1837127", "y.txt=dupe-0000009", "l.txt=locked", "l2.txt=locked")
                   ' Both locked files are opened with FileShare.None, so the search cannot read
                   ' them; though equal in size, they must not be confirmed.
                   Using l As New FileStream(Path.Combine(folder, "l.txt"), FileMode.Open, FileAccess.Read, FileShare.None),
                         l2 As New FileStream(Path.Combine(folder, "l2.txt"), FileMode.Open, FileAccess.Read, FileShare.None)
                       ' Only the x pair remains, because y.txt's shorter checksum text and the
                       ' unreadable pair are left out.
                       Assert.Equal("x.txt x2.txt", Names(Ui.Search(Ui.Start(), folder)))
                   End Using
               End Sub)
    End Sub

    ''' <summary>
    ''' Searches a folder that holds a kept pair and the given files, first as the form stands, then
    ''' after the change, which must leave only the kept pair. Fewer than six files match in size.
    ''' </summary>
    Private Shared Function ChangeDropsPair(ByVal form As Find_Duplicate_Files.Main, ByVal files() As String, ByVal before As String, ByVal change As Action) As String
        ' Apart from the 2000-byte pair, every file here is nine bytes, so all match in size and
        ' only CRC-32 separates the pairs; at most five such files stay under the trial limit of
        ' six.
        Dim folder As String = Ui.MakeFiles({"k.txt=kkkkkkkk1", "k2.txt=kkkkkkkk1"}.Concat(files).ToArray())
        Assert.Equal(before, Names(Ui.Search(form, folder)))
        ' The change runs between two searches on the same form, so whatever setting it alters
        ' carries into the second search.
        change()
        Assert.Equal("k.txt k2.txt", Names(Ui.Search(form, folder)))
        Return folder
    End Function

    <Fact>
    Public Sub FindDuplicatesHonoursDepthHiddenMaskAndSizeRange()
        Ui.Run(Sub()
                   Dim form = Ui.Start()
                   ' At the default depth both p.txt copies, one and two levels down, are found,
                   ' while k3.txt under $RECYCLE.BIN is not listed; depth index 1 must leave both
                   ' p.txt files out.
                   ChangeDropsPair(form, {"sub/p.txt=pair-sub1", "sub/deeper/p.txt=pair-sub1", "$RECYCLE.BIN/k3.txt=kkkkkkkk1"},
                                   "k.txt k2.txt p.txt p.txt", Sub() form.DEPTH.SelectedIndex = 1)
                   ' Each setting is put back before the next case, so every case starts from the
                   ' defaults.
                   form.DEPTH.SelectedIndex = 0
                   ' The dot-named file is listed only while hidden files are included; clearing
                   ' chkHidden leaves h.txt without its partner.
                   ChangeDropsPair(form, {".h.txt=pair-hid1", "h.txt=pair-hid1"}, ".h.txt h.txt k.txt k2.txt", Sub() form.chkHidden.Checked = False)
                   form.chkHidden.Checked = True
                   ' With mask "*" the .dat pair is listed; mask "txt" keeps .txt files only.
                   ChangeDropsPair(form, {"m.dat=pair-dat1", "M2.dat=pair-dat1"}, "M2.dat k.txt k2.txt m.dat", Sub() form.tMask.Text = "txt")
                   form.tMask.Text = "*"
                   Dim big As String = New String("x"c, 2000)
                   ' The 2000-byte pair falls within 0 KB - All, and a maximum of 1 leaves it out.
                   Dim folder As String = ChangeDropsPair(form, {"big.txt=" & big, "big2.txt=" & big}, "big.txt big2.txt k.txt k2.txt", Sub() form.SIZEMAX.Text = "1")
                   ' With a 1 KB minimum and no maximum, the nine-byte kept pair falls below the
                   ' range and only the big pair remains.
                   form.SIZEMIN.Text = "1"
                   form.SIZEMAX.Text = "All"
                   Assert.Equal("big.txt big2.txt", Names(Ui.Search(form, folder)))
               End Sub)
    End Sub

    <Fact>
    Public Sub FindDuplicatesAppliesOneCharacterRequiredAndIgnoredWords()
        Ui.Run(Sub()
                   Dim folder As String = Ui.MakeFiles("h.txt=pair-hid1", "h2.txt=pair-hid1", "m.dat=pair-dat1", "M2.dat=pair-dat1")
                   Dim form = Ui.Start()
                   ' The one-letter required word "m" keeps both m.dat and M2.dat, so that match
                   ' ignores case; the h pair is left out.
                   form.R.Items.Add("m")
                   Assert.Equal("M2.dat m.dat", Names(Ui.Search(form, folder)))
                   form.R.Items.Clear()
                   ' With no required words, ignoring "h" drops both h files and leaves the .dat
                   ' pair.
                   form.R2.Items.Add("h")
                   Assert.Equal("M2.dat m.dat", Names(Ui.Search(form, folder)))
               End Sub)
    End Sub

    <Fact>
    Public Sub TrialStopsSizeMatchingAtSixFiles()
        Ui.Run(Sub()
                   ' Seven files with equal content all match in size, one more than the trial
                   ' allows.
                   Dim folder As String = Ui.MakeFiles(Enumerable.Range(1, 7).Select(Function(n) "f" & n & ".txt=123456789").ToArray())
                   Dim form = Ui.Start()
                   ' The demo-limit notice is answered No, after which the six files matched so
                   ' far are still checked and listed.
                   Ui.Answer(Ui.Reply("No"))
                   Assert.Equal(6, Ui.Search(form, folder).Count)
                   Assert.Contains(": Demo limits the number of duplicate matches.", Ui.Seen.First())
                   Assert.Contains("Size matched on 6 files...", Log(form))
               End Sub)
    End Sub

    <Fact>
    Public Sub CancelStopsARunningSearch()
        Ui.Run(Sub()
                   ' Forty files, each in its own folder and each a different size from 11 to 50
                   ' bytes, make enough work for the cancel to land mid-search.
                   Dim folder As String = Ui.MakeFiles(Enumerable.Range(1, 40).Select(Function(n) "d" & n & "/f.txt=" & New String("x"c, n + 10)).ToArray())
                   Dim form = Ui.Start()
                   ' A 1 ms timer acts as the user, clicking Button4 the moment the running search
                   ' enables it; its ticks arrive while Button3's click is still running.
                   Dim user As New Windows.Forms.Timer With {.Interval = 1}
                   AddHandler user.Tick, Sub() If form.Button4.Enabled Then form.Button4.PerformClick()
                   user.Start()
                   Ui.Search(form, folder)
                   user.Stop()
                   ' Cancelling logs a line but shows no dialog, enables Button3 again and
                   ' disables Button4.
                   Assert.Contains("Duplicate search was canceled.", Log(form))
                   Assert.Empty(Ui.Seen)
                   Assert.True(form.Button3.Enabled)
                   Assert.False(form.Button4.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub ResetSetsTheMaskBack()
        Ui.Run(Sub()
                   Dim form = Ui.Start()
                   form.tMask.Text = "jpg"
                   ' Button5 puts the mask back to "*".
                   form.Button5.PerformClick()
                   Assert.Equal("*", form.tMask.Text)
               End Sub)
    End Sub
End Class
