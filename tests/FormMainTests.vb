Imports System.IO
Imports System.Reflection
Imports AxWMPLib

' Drives Form_Main as a user does: its calendar, box and buttons, and the dialogs that they open.
Public Class FormMainTests
    Implements IDisposable

    ''' <summary>
    ''' The form puts this text in the box instead of an address when a Saturday or Sunday is
    ''' picked, as the tests below expect.
    ''' </summary>
    Private Const Weekend As String = "Please select a weekday and try again."
    Private ReadOnly form As New Q_Player.Form_Main

    Public Sub New()
        ' Showing the form runs its Load handler, which fills the box for today, as the first test
        ' checks.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The test framework makes a new instance for each test, so each form is disposed here and
        ' none is shared between tests.
        form.Dispose()
    End Sub

    ' Calls a control's protected On... method, as the control does on a user's input.
    Private Shared Sub Raise(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        ' If the name is wrong, GetMethod returns Nothing and Invoke then throws.
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {e})
    End Sub

    Private Sub Pick(ByVal day As Date)
        form.MonthCalendar.SetDate(day)
        ' SetDate moves the selection without a click, so DateSelected is raised here with a
        ' one-day range, the event these tests rely on to rebuild the box.
        Raise(form.MonthCalendar, "OnDateSelected", New DateRangeEventArgs(day, day))
    End Sub

    ' Runs action; the first modal window that it opens goes to answer. Any window still open
    ' after that is closed, so that no test hangs. An answer that throws closes its window too,
    ' as a window left open by a broken modal loop can't be closed later, and fails the test.
    Private Shared Sub WithDialog(ByVal action As Action, ByVal answer As Action(Of Form))
        ' This flag makes answer run at most once; each modal found on a later tick is closed
        ' instead.
        Dim answered As Boolean = False
        Dim failure As Exception = Nothing
        ' This timer ticks on the UI thread, so it keeps firing inside the modal loop that action
        ' blocks in, every 100 ms.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       ' The main form is in OpenForms too, but it is not modal,
                                       ' so it is skipped.
                                       For Each dialog As Form In Application.OpenForms
                                           If dialog.Modal Then
                                               Try
                                                   If answered Then dialog.Close() Else answer(dialog)
                                               Catch ex As Exception
                                                   ' The exception is kept and thrown after action
                                                   ' returns, instead of escaping the Tick handler.
                                                   failure = ex
                                                   dialog.Close()
                                               End Try
                                               ' This is set even when answer fails, so a later
                                               ' tick only closes windows.
                                               answered = True
                                               ' Only one window is handled per tick, and any other
                                               ' waits for the next tick.
                                               Exit For
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            ' If action opens no modal, answer never runs and the timer is disposed when action
            ' returns.
            action()
        End Using
        If failure IsNot Nothing Then Throw failure
    End Sub

    ' The text of the message box that action shows (Mono's keeps it in msgbox_text), or Nothing.
    Private Shared Function MessageOf(ByVal action As Action) As String
        ' The text stays Nothing when no modal appears, which the download test uses to check that
        ' no message was shown.
        Dim text As String = Nothing
        WithDialog(action, Sub(box)
                               ' If the field is missing, GetValue fails on Nothing, and
                               ' WithDialog closes the box and rethrows.
                               text = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                               ' Closing the box ends its modal loop, so action returns.
                               box.Close()
                           End Sub)
        Return text
    End Function

    <Fact>
    Public Sub StartShowsTodaysAddressOrTheWeekendMessage()
        Dim today As Date = Date.Today
        Dim isWeekend As Boolean = today.DayOfWeek = DayOfWeek.Saturday OrElse today.DayOfWeek = DayOfWeek.Sunday
        ' For 7 March 2005, {0:yyyy} gives 2005 and {0:yyMMdd} gives 050307.
        Assert.Equal(If(isWeekend, Weekend, String.Format("mms://vod.phoenixtv.com/{0:yyyy}/free/{0:yyMMdd}srx.wma", today)), form.TextBox.Text)
        Assert.Equal(Not isWeekend, form.Button_Load.Enabled)
        Assert.Equal(Not isWeekend, form.Button_Down.Enabled)
    End Sub

    <Fact>
    Public Sub PickingAWeekdayBuildsItsAddressAndAWeekendDisablesLoadAndDownload()
        ' 7 March 2005 is a Monday, while 5 and 6 March are the Saturday and Sunday before it.
        Pick(#3/7/2005#)
        Assert.Equal("mms://vod.phoenixtv.com/2005/free/050307srx.wma", form.TextBox.Text)
        Assert.True(form.Button_Load.Enabled AndAlso form.Button_Down.Enabled)
        For Each day As Date In {#3/5/2005#, #3/6/2005#}
            Pick(day)
            Assert.Equal(Weekend, form.TextBox.Text)
            Assert.False(form.Button_Load.Enabled OrElse form.Button_Down.Enabled)
        Next
    End Sub

    <Fact>
    Public Sub DoubleClickingTheBoxCopiesIt()
        ' The clipboard is filled with "-" first, so text left over from before the click can't
        ' pass the check.
        Clipboard.SetText("-")
        Raise(form.TextBox, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal(form.TextBox.Text, Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub OpenPlaysTheChosenFileAndCancelLeavesThePlayerEmpty()
        ' The dialog starts in a folder of the test's own: Mono's reads each file of the folder it shows,
        ' and hangs on a pipe, such as those that dotnet leaves in the temp folder.
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Dim chosen As String = Path.Combine(folder, "chosen.wma")
        ' The player only opens and closes the file, so an empty one is enough.
        File.WriteAllText(chosen, "")
        form.OpenFileDialog.InitialDirectory = folder
        WithDialog(AddressOf form.Button_Open.PerformClick, Sub(dialog)
                                                               ' The active control is the file-name box, so typing
                                                               ' the path there chooses the file.
                                                               dialog.ActiveControl.Text = chosen
                                                               CType(dialog.AcceptButton, Button).PerformClick()
                                                           End Sub)
        Assert.Equal(chosen, form.AxWindowsMediaPlayer.URL)
        ' The player sets its Text only when the source opened without error.
        Assert.Equal(chosen, form.AxWindowsMediaPlayer.Text)
        WithDialog(AddressOf form.Button_Open.PerformClick, Sub(dialog) CType(dialog.CancelButton, Button).PerformClick())
        Assert.Equal("", form.AxWindowsMediaPlayer.URL)
        ' This runs only if every assert passed.
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub LoadPlaysTheAddressAndShowsItsMediaError()
        ' 15 December 2026 is a Tuesday. The mms address is an absolute non-file URI, so the
        ' player calls WebRequest.Create, which has no handler for that scheme and throws.
        Pick(#12/15/2026#)
        Dim message As String = MessageOf(AddressOf form.Button_Load.PerformClick)
        Assert.Equal(form.TextBox.Text, form.AxWindowsMediaPlayer.URL)
        ' The code in this message comes from the HResult of the exception that the player caught.
        Assert.Equal("Media error 80131515 in mms://vod.phoenixtv.com/2026/free/261215srx.wma", message)
    End Sub

    <Fact>
    Public Sub AMediaErrorWithoutMediaDetailsShowsPlayerError()
        ' The handlers that the form attached to MediaError are read from the event's private
        ' field, so the event can be raised directly.
        Dim mediaError As [Delegate] = CType(GetType(AxWindowsMediaPlayer).GetField("MediaErrorEvent", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form.AxWindowsMediaPlayer), [Delegate])
        ' The plain Object carries no media details, and the form is expected to show its general
        ' message instead.
        Assert.Equal("Player error.", MessageOf(Sub() mediaError.DynamicInvoke(form.AxWindowsMediaPlayer, New _WMPOCXEvents_MediaErrorEvent(New Object))))
    End Sub

    <Fact>
    Public Sub DownloadHandsTheDayToFlashGetOrAsksToInstallIt()
        ' GetTempFileName creates an empty file, so after the click the queue holds exactly one
        ' line.
        Dim queue As String = Path.GetTempFileName()
        Pick(#12/15/2026#)
        ' The queue class reads this variable when it is constructed, so it is set before the
        ' click.
        Environment.SetEnvironmentVariable("FLASHGET_QUEUE", queue)
        Assert.Null(MessageOf(AddressOf form.Button_Down.PerformClick))
        ' With the variable cleared, the next construction throws a COMException, which the form
        ' turns into the install message.
        Environment.SetEnvironmentVariable("FLASHGET_QUEUE", Nothing)
        ' The line has three fields separated by tabs: the address, a name built from the date,
        ' and the referrer.
        Assert.Equal("mms://vod.phoenixtv.com/2026/free/261215srx.wma" & vbTab & "(2026年12月15日)锵锵三人行" & vbTab & "http://referrer.example/" & Environment.NewLine, File.ReadAllText(queue))
        File.Delete(queue)
        Assert.Equal("Please install FlashGet before download.", MessageOf(AddressOf form.Button_Down.PerformClick))
    End Sub

    <Fact>
    Public Sub InfoShowsTheAboutBoxAndItsOKClosesIt()
        Dim about As Q_Player.AboutBox = Nothing
        WithDialog(AddressOf form.Button_Info.PerformClick, Sub(dialog)
                                                               ' The box is kept in a variable so that it can be
                                                               ' checked after its modal loop has ended.
                                                               about = CType(dialog, Q_Player.AboutBox)
                                                               about.Button_OK.PerformClick()
                                                           End Sub)
        Assert.Equal("Q Player", about.LabelTitle.Text)
        Assert.Equal("Version " & GetType(Q_Player.AboutBox).Assembly.GetName().Version.ToString(), about.LabelVersion.Text)
        ' Clicking OK gives the box DialogResult.OK, which also closes it.
        Assert.Equal(DialogResult.OK, about.DialogResult)
    End Sub
End Class
