Imports System.Collections.Concurrent
Imports System.IO
Imports System.Threading
Imports Find_Duplicate_Files

' One UI thread serves all tests, one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program as a user does: every test runs on one UI thread, as the program runs its
''' forms, and a timer answers the modal dialogs that a click opens.
''' </summary>
Module Ui
    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly Pending As New Queue(Of Action(Of Form))
    Private ReadOnly Handled As New HashSet(Of Form)
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private WithEvents Clock As Windows.Forms.Timer
    Private ListsFolder As String
    Private Inspect As Action(Of ManageDupes)
    Private AnswerFailure As Exception

    Public Sub Run(ByVal body As Action)
        Static worker As Thread
        If worker Is Nothing Then
            worker = New Thread(Sub()
                                    For Each job In Work.GetConsumingEnumerable()
                                        job()
                                    Next
                                End Sub)
            worker.IsBackground = True
            worker.Start()
        End If
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim()
        Work.Add(Sub()
                     Try
                         Seen.Clear()
                         Pending.Clear()
                         AnswerFailure = Nothing
                         ListsFolder = NewFolder()
                         If Clock Is Nothing Then Clock = New Windows.Forms.Timer With {.Interval = 20, .Enabled = True}
                         body()
                         If AnswerFailure IsNot Nothing Then Throw AnswerFailure
                     Catch ex As Exception
                         failure = ex
                     End Try
                     done.Set()
                 End Sub)
        If Not done.Wait(TimeSpan.FromMinutes(2)) Then failure = New TimeoutException("A dialog was left unanswered.")
        If failure IsNot Nothing Then Throw New Exception(failure.ToString())
    End Sub

    Public Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "fdf-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' A new folder holding the given files, each "relative/path=content".
    ''' </summary>
    Public Function MakeFiles(ByVal ParamArray files() As String) As String
        Dim folder As String = NewFolder()
        For Each spec In files
            Dim parts() As String = spec.Split({"="c}, 2)
            Dim file As String = Path.Combine(folder, parts(0))
            Directory.CreateDirectory(Path.GetDirectoryName(file))
            IO.File.WriteAllText(file, parts(1))
        Next
        Return folder
    End Function

    ''' <summary>
    ''' Closes the main window and starts it again as the program does, with its word lists in
    ''' this test's folder.
    ''' </summary>
    Public Function Start() As Main
        Global.Find_Duplicate_Files.My.MyProject.Forms.Main = Nothing
        Dim form As Main = Global.Find_Duplicate_Files.My.MyProject.Forms.Main
        form.chkFile1 = Path.Combine(ListsFolder, "chkfile1.txt")
        form.chkFile2 = Path.Combine(ListsFolder, "chkfile2.txt")
        form.Show()
        Return form
    End Function

    Public Function ListFile(ByVal name As String) As String
        Return Path.Combine(ListsFolder, name)
    End Function

    ''' <summary>
    ''' Starts a search of the folder, the default size range widened to 0 KB - All; returns the rows of Manage
    ''' Duplicate Files, after running inspect on that dialog, or Nothing when it did not open.
    ''' </summary>
    Public Function Search(ByVal form As Main, ByVal folder As String, Optional ByVal inspect As Action(Of ManageDupes) = Nothing) As List(Of String)
        Dim rows As List(Of String) = Nothing
        form.tBASE.Text = folder
        If form.SIZEMIN.Text = "100" Then form.SIZEMIN.Text = "0"
        If form.SIZEMAX.Text = "10000" Then form.SIZEMAX.Text = "All"
        Ui.Inspect = Sub(manage)
                         rows = manage.L1.Items.Cast(Of String).ToList()
                         If inspect IsNot Nothing Then inspect(manage)
                     End Sub
        form.Button3.PerformClick()
        Return rows
    End Function

    ''' <summary>
    ''' Queues the answers to the modal dialogs that the next steps open, in their order.
    ''' </summary>
    Public Sub Answer(ByVal ParamArray steps() As Action(Of Form))
        For Each [step] In steps
            Pending.Enqueue([step])
        Next
    End Sub

    ''' <summary>
    ''' An answer that types the text, if any, into the dialog and clicks the named button.
    ''' </summary>
    Public Function Reply(ByVal button As String, Optional ByVal text As String = Nothing) As Action(Of Form)
        Return Sub(dialog)
                   For Each control As Control In dialog.Controls
                       If text IsNot Nothing AndAlso (TypeOf control Is TextBox OrElse (TypeOf control Is ComboBox AndAlso CType(control, ComboBox).DropDownStyle = ComboBoxStyle.DropDown)) Then control.Text = text
                   Next
                   dialog.Controls.OfType(Of Button).First(Function(b) b.Text = button).PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Takes the newest visible dialog once each time it is shown: records its caption and message,
    ''' then gives it the next answer (Manage Duplicate Files: the search's inspection); with none
    ''' left it closes it, so that no test hangs. A failure is kept for Run, as the search ignores errors.
    ''' </summary>
    Private Sub Clock_Tick(sender As Object, e As EventArgs) Handles Clock.Tick
        Dim dialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If dialog Is Nothing OrElse Not Handled.Add(dialog) Then Return
        ' Released the moment it hides, so that the same form shown again at once is taken again.
        AddHandler dialog.VisibleChanged, AddressOf Dialog_VisibleChanged
        Dim message = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Seen.Add(dialog.Text & ": " & message?.GetValue(dialog))
        ' Answered from the dialog's own message loop, outside this tick, so that the dialogs the
        ' answer opens get their ticks too.
        dialog.BeginInvoke(New MethodInvoker(Sub()
                                                 Try
                                                     If TypeOf dialog Is ManageDupes Then
                                                         Inspect(dialog)
                                                     ElseIf Pending.Count > 0 Then
                                                         Pending.Dequeue()(dialog)
                                                         Return
                                                     End If
                                                 Catch ex As Exception
                                                     AnswerFailure = ex
                                                 End Try
                                                 dialog.Close()
                                             End Sub))
    End Sub

    Private Sub Dialog_VisibleChanged(sender As Object, e As EventArgs)
        Dim dialog As Form = sender
        If dialog.Visible Then Return
        RemoveHandler dialog.VisibleChanged, AddressOf Dialog_VisibleChanged
        Handled.Remove(dialog)
    End Sub
End Module
