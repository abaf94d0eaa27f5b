Imports System.IO

Public Class ManageDupesTests
    Private Shared Function Row(ByVal hash As String, ByVal size As String, ByVal file As String) As String
        ' Builds a row as the dialog lists it: hash, formatted size, an empty field, file name,
        ' another empty field, then the full path, all joined by tabs.
        Return hash & vbTab & size & vbTab & vbTab & Path.GetFileName(file) & vbTab & vbTab & file
    End Function

    <Fact>
    Public Sub ListsDuplicateRowsShowsTheSelectionAndRefreshes()
        Ui.Run(Sub()
                   ' a.txt and b/a.txt form an 11-byte pair, and c.txt and d.txt a 1536-byte pair;
                   ' e.txt shares their size but not their checksum, so it is left out.
                   Dim folder As String = Ui.MakeFiles("a.txt=hello world", "b/a.txt=hello world", "c.txt=" & New String("y"c, 1536),
                                                       "d.txt=" & New String("y"c, 1536), "e.txt=" & New String("z"c, 1536))
                   Dim f = Function(name As String) Path.Combine(folder, name)
                   Dim count As String = "", selected As String = ""
                   Dim refreshed As List(Of String) = Nothing
                   ' The inspection runs while the dialog is open, so the values it reads are
                   ' copied into locals and checked after the dialog closes.
                   Dim rows = Ui.Search(Ui.Start(), folder,
                                        Sub(manage)
                                            count = manage.LCOUNT1.Text
                                            ' Index 3 is the fourth row in the order expected
                                            ' below, b/a.txt.
                                            manage.L1.SelectedIndex = 3
                                            selected = manage.lPath.Text & "|" & manage.lFileSize.Text & "|" & manage.lCopiesFound.Text
                                            ' After d.txt is deleted, the refresh on Button4
                                            ' rebuilds the list and must drop only that row.
                                            File.Delete(f("d.txt"))
                                            manage.Button4.PerformClick()
                                            refreshed = manage.L1.Items.Cast(Of String).ToList()
                                            ' Each unit is 1024 of the one below, so 1024^4 bytes
                                            ' is shown as 1024 GB; GB is the largest unit used.
                                            Assert.Equal("1024 GB", manage.AutoFormatSize(1024.0 ^ 4))
                                        End Sub)
                   ' 1536 bytes is shown as "1.5 KB" and 11 bytes as "11 B", and the 1536-byte
                   ' pair is listed first.
                   Assert.Equal({Row("94C90BB9", "1.5 KB", f("c.txt")), Row("94C90BB9", "1.5 KB", f("d.txt")),
                                 Row("D4A1185", "11 B", f("a.txt")), Row("D4A1185", "11 B", f("b/a.txt"))}, rows)
                   Assert.Equal("4", count)
                   ' Copies found counts the rows that share the hash, and all but one of them can
                   ' be deleted.
                   Assert.Equal(f("b/a.txt") & "|11 B|2 (1 can be deleted.)", selected)
                   Assert.Equal(rows.Where(Function(r) Not r.EndsWith(f("d.txt"))), refreshed)
               End Sub)
    End Sub

    <Fact>
    Public Sub DeleteFileRemovesItAfterTheQuestionUnlessConfirmIsCleared()
        Ui.Run(Sub()
                   Dim folder As String = Ui.MakeFiles("a.txt=hello world", "b.txt=hello world", "c.txt=hello world")
                   Dim deleted As New List(Of String), left As New List(Of String), selection As Integer = -1
                   Ui.Search(Ui.Start(), folder,
                             Sub(manage)
                                 ' Index 1 is b.txt; answering Yes deletes it and moves the
                                 ' selection to index 0, a.txt.
                                 manage.L1.SelectedIndex = 1
                                 deleted.Add(manage.lPath.Text)
                                 Ui.Answer(Ui.Reply("Yes"))
                                 manage.Button3.PerformClick()
                                 selection = manage.L1.SelectedIndex
                                 deleted.Add(manage.lPath.Text)
                                 ' With chkConfirm cleared, the second delete asks nothing, so
                                 ' Seen holds only the dialog itself and one confirmation.
                                 manage.chkConfirm.Checked = False
                                 manage.Button3.PerformClick()
                                 left = manage.L1.Items.Cast(Of String).ToList()
                             End Sub)
                   Assert.Equal({Path.Combine(folder, "b.txt"), Path.Combine(folder, "a.txt")}, deleted)
                   Assert.Equal(0, selection)
                   Assert.False(File.Exists(deleted(0)) OrElse File.Exists(deleted(1)))
                   Assert.Equal({Row("D4A1185", "11 B", Path.Combine(folder, "c.txt"))}, left)
                   Assert.Equal(2, Ui.Seen.Count)
                   Assert.StartsWith("Confirm: Would you like to delete this file forever?", Ui.Seen(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub ExportWritesCsvOrTabbedTextAndRefusesAnEmptyList()
        Ui.Run(Sub()
                   Dim folder As String = Ui.MakeFiles("a.txt=hello world", "b.txt=hello world")
                   Dim output As String = Ui.NewFolder()
                   Dim csv As String = Path.Combine(output, "out.csv"), txt As String = Path.Combine(output, "out.txt")
                   ' out.csv already exists, so the export must replace its text rather than
                   ' append to it.
                   File.WriteAllText(csv, "old")
                   Dim rows = Ui.Search(Ui.Start(), folder,
                                        Sub(manage)
                                            ' Mono's own overwrite question is not a form that the answers reach.
                                            manage.SaveFileDialog1.OverwritePrompt = False
                                            Ui.Answer(Ui.Reply("Save", csv))
                                            manage.Button1.PerformClick()
                                            ' Index 0 of OUTPUTFORMAT writes CSV and index 1
                                            ' tab-separated text.
                                            manage.OUTPUTFORMAT.SelectedIndex = 1
                                            Ui.Answer(Ui.Reply("Save", txt))
                                            manage.Button1.PerformClick()
                                            File.Delete(Path.Combine(folder, "a.txt"))
                                            File.Delete(Path.Combine(folder, "b.txt"))
                                            ' Once both files are deleted, the refresh empties the
                                            ' list, and the third export only shows a notice.
                                            manage.Button4.PerformClick()
                                            manage.Button1.PerformClick()
                                        End Sub)
                   ' Collapsing the double tabs drops the empty fields, so each line holds hash,
                   ' size, name and path; CSV wraps every field in quotes and joins them with
                   ' commas.
                   Dim fields = rows.Select(Function(r) Split(r.Replace(vbTab & vbTab, vbTab), vbTab))
                   Assert.Equal(String.Concat(fields.Select(Function(r) """" & String.Join(""",""", r) & """" & vbNewLine)), File.ReadAllText(csv))
                   Assert.Equal(String.Concat(fields.Select(Function(r) String.Join(vbTab, r) & vbNewLine)), File.ReadAllText(txt))
                   Assert.Equal("Notice: No duplicates to export!", Ui.Seen.Last())
               End Sub)
    End Sub
End Class
