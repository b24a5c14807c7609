Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Windows.Forms
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Tests of each of Form1's features, through Form1 against the board stand-in (stubs/BoardServer),
' which answers where http_proxy points, as it does for the program.
Public Class Form1Tests
  Implements IDisposable

  ''' <summary>
  ''' Fixture files are written and read back as code page 932 (Shift_JIS, as the viewer reads
  ''' them), so Japanese text compares equal to what the program fetched and saved.
  ''' </summary>
  Shared ReadOnly SJIS As Encoding = Encoding.GetEncoding(932)
  ''' <summary>
  ''' The served folder: a file at host/path under it answers a GET for that host and path, so Serve
  ''' with a board-relative name decides what the next fetch receives.
  ''' </summary>
  Shared ReadOnly Board As String = Path.Combine(Path.GetTempPath(), "manny3-board")
  ''' <summary>
  ''' Becomes the current directory, so the program's relative ini, list, dat and html files all
  ''' land here, where Saved reads them.
  ''' </summary>
  Shared ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "manny3-work")
  ''' <summary>
  ''' Two subject rows of the form file.dat&lt;&gt;title (count); the form lists them and then an
  ''' empty row, which the tests use as row 2.
  ''' </summary>
  Const Subject As String = "1000000001.dat<>スレA (3)" & vbLf & "1000000002.dat<>スレB (1)" & vbLf
  ''' <summary>
  ''' Three posts of name&lt;&gt;mail&lt;&gt;date ID&lt;&gt;body&lt;&gt;, with the title only after
  ''' the first; post 2 has mail sage, a &gt;&gt;1 anchor and a link to thread 1000000003, and post
  ''' 3 links to 1000000004.
  ''' </summary>
  Const Dat1 As String = "名無し<><>2007/01/01 00:00:00 ID:aaaa<> 最初 <>スレA" & vbLf &
    "名無し<>sage<>2007/01/01 00:01:00 ID:bbbb<> <a href=""../test/read.cgi/news4vip/1000000001/1"" target=""_blank"">&gt;&gt;1</a> http://ex14.2ch.net/test/read.cgi/news4vip/1000000003/ <>" & vbLf &
    "名無し<><>2007/01/01 00:02:00 ID:cccc<> http://ex14.2ch.net/test/read.cgi/news4vip/1000000004/ <>" & vbLf
  ''' <summary>
  ''' One post whose title is that of the second subject row.
  ''' </summary>
  Const Dat2 As String = "名無し<><>2007/01/01 01:00:00 ID:dddd<> 二 <>スレB" & vbLf
  ''' <summary>
  ''' Replaced by Start and disposed by Dispose, so at most one form is open at a time.
  ''' </summary>
  Private form As Form1

  ''' <summary>
  ''' Runs once per test run: the listener binds to the port of the http_proxy URL, so the program's
  ''' proxied requests reach it; that variable must hold a URL with a port.
  ''' </summary>
  Shared Sub New()
    BoardServer.BoardServer.Start(New Uri(Environment.GetEnvironmentVariable("http_proxy")).Port, Board)
  End Sub

  ''' <summary>
  ''' xUnit builds a new instance per test, so both folders are wiped and rebuilt each time and no
  ''' test sees files another left behind.
  ''' </summary>
  Public Sub New()
    For Each folder As String In {Board, Work}
      If Directory.Exists(folder) Then Directory.Delete(folder, True)
    Next
    Directory.CreateDirectory(Path.Combine(Work, "dat"))
    Directory.CreateDirectory(Path.Combine(Work, "html"))
    ' The update file is served so a request for it is answered rather than getting a 404.
    Serve("updates.example/manny3.txt", "0")
    Serve("ex14.2ch.net/news4vip/subject.txt", Subject)
    Serve("ex14.2ch.net/news4vip/dat/1000000001.dat", Dat1)
    Serve("ex14.2ch.net/news4vip/dat/1000000002.dat", Dat2)
    ' An interval line followed by eight False lines, the shape
    ' SavedSettingsAreReadBackAtNextStart reads back as Timer1.Interval and CheckBox1 to
    ' CheckBox8.
    File.WriteAllText(Path.Combine(Work, "Manny3.ini"), "30000" & vbCrLf & String.Concat(Enumerable.Repeat("False" & vbCrLf, 8)))
    ' Empty lists mean no search words, colours, tasks, conditions or ignored dats; a test
    ' overwrites the ones it needs before calling Start.
    For Each name As String In {"search.txt", "color.txt", "dat.txt", "color_condition.txt", "del_dat.txt"}
      File.WriteAllText(Path.Combine(Work, name), "")
    Next
    Environment.CurrentDirectory = Work
  End Sub

  ''' <summary>
  ''' Closes the last form after each test so windows and timers don't outlive it.
  ''' </summary>
  Public Sub Dispose() Implements IDisposable.Dispose
    If form IsNot Nothing Then form.Dispose()
  End Sub

  ''' <summary>
  ''' Any earlier form is disposed first, so a test can start twice and see what the first form
  ''' saved; Show raises Load, which does the start-up work the tests check.
  ''' </summary>
  Private Sub Start()
    If form IsNot Nothing Then form.Dispose()
    form = New Form1
    form.Show()
  End Sub

  ''' <summary>
  ''' Overwriting a file here mid-test changes what the program's next fetch of it receives.
  ''' </summary>
  Private Shared Sub Serve(ByVal name As String, ByVal text As String)
    Dim file As String = Path.Combine(Board, name)
    Directory.CreateDirectory(Path.GetDirectoryName(file))
    IO.File.WriteAllBytes(file, SJIS.GetBytes(text))
  End Sub

  ''' <summary>
  ''' Decodes as code page 932 explicitly rather than relying on the default encoding
  ''' File.ReadAllText would pick.
  ''' </summary>
  Private Shared Function Saved(ByVal name As String) As String
    Return SJIS.GetString(File.ReadAllBytes(Path.Combine(Work, name)))
  End Function

  ''' <summary>
  ''' Calls a control's protected On… method by reflection, raising the event as a user or timer
  ''' would, without a message loop; a wrong name makes GetMethod return Nothing and Invoke throw.
  ''' </summary>
  Private Shared Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
    target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, New Object() {e})
  End Sub

  ''' <summary>
  ''' The row is selected first, since the double-click event itself carries no row.
  ''' </summary>
  Private Shared Sub DoubleClick(ByVal list As ListBox, ByVal row As Integer)
    list.SelectedIndex = row
    Raise(list, "OnDoubleClick", EventArgs.Empty)
  End Sub

  ' A button on a tab is clicked by a user with its tab shown.
  Private Sub Click(ByVal button As Button)
    ' PerformClick raises Click only when the button can be selected, and a button on a hidden tab
    ' can't, so its tab is shown first.
    form.TabControl1.SelectedTab = CType(button.Parent, TabPage)
    button.PerformClick()
  End Sub

  ''' <summary>
  ''' Rows are joined with LF, so Assert.Contains finds a message in any row.
  ''' </summary>
  Private Function Log() As String
    Return String.Join(vbLf, form.ListBox5.Items.Cast(Of String)())
  End Function

  Private Function Tasks() As String()
    Return form.ListBox2.Items.Cast(Of String)().ToArray()
  End Function

  ''' <summary>
  ''' Each list file set here is expected back in its control at start, with del_dat.txt's text
  ''' shown whole in TextBox4, CRLF included.
  ''' </summary>
  <Fact> Public Sub StartListsThreadsAndReadsSavedLists()
    File.WriteAllText(Path.Combine(Work, "search.txt"), "スレ" & vbCrLf)
    File.WriteAllText(Path.Combine(Work, "color.txt"), "blue" & vbCrLf)
    File.WriteAllText(Path.Combine(Work, "del_dat.txt"), "1000000009.dat" & vbCrLf)
    File.WriteAllText(Path.Combine(Work, "dat.txt"), "1000000001.dat" & vbCrLf)
    File.WriteAllText(Path.Combine(Work, "color_condition.txt"), "aaaa<>ID<>blue" & vbCrLf)
    Start()
    Assert.True(form.Visible)
    Assert.Equal({"1000000001.dat<>スレA (3)", "1000000002.dat<>スレB (1)", ""}, form.ListBox1.Items.Cast(Of String)())
    Assert.Equal({"スレ"}, form.ComboBox3.Items.Cast(Of String)())
    Assert.Equal({"blue"}, form.ComboBox2.Items.Cast(Of String)())
    Assert.Equal("1000000009.dat" & vbCrLf, form.TextBox4.Text)
    Assert.Contains("Manny3を起動", Log())
  End Sub

  ''' <summary>
  ''' One served row plus the trailing empty row gives a count of two.
  ''' </summary>
  <Fact> Public Sub SubjectMenuRefreshesThreadList()
    Start()
    Serve("ex14.2ch.net/news4vip/subject.txt", "1000000005.dat<>新スレ (1)" & vbLf)
    form.MenuItem3.PerformClick()
    Assert.Equal("1000000005.dat<>新スレ (1)", form.ListBox1.Items(0))
    Assert.Equal(2, form.ListBox1.Items.Count)
  End Sub

  ''' <summary>
  ''' Row 2 is the empty row, so it adds no task; row 0 adds one and saves the dat unchanged, LF
  ''' line ends kept.
  ''' </summary>
  <Fact> Public Sub DoubleClickedThreadJoinsTasksIsSavedAndShown()
    Start()
    DoubleClick(form.ListBox1, 2)
    Assert.Empty(Tasks())
    DoubleClick(form.ListBox1, 0)
    Assert.Equal({"1000000001.dat<>スレA (3)"}, Tasks())
    Assert.Equal(Dat1, Saved("dat/1000000001.dat.txt"))
    ' The viewer's text is the shown file's path, a blank line, then that file's contents.
    Assert.Contains("\dat\1000000001.dat.txt" & vbCrLf & vbCrLf & "名無し", form.AxWebBrowser1.Text)
    Assert.Contains("[スレA (3)]をタスクに追加", Log())
  End Sub

  ''' <summary>
  ''' The task is fetched again and the saved file is overwritten with the whole new text, here
  ''' twice Dat1.
  ''' </summary>
  <Fact> Public Sub DoubleClickedTaskIsFetchedAgain()
    Start()
    DoubleClick(form.ListBox1, 0)
    Serve("ex14.2ch.net/news4vip/dat/1000000001.dat", Dat1 + Dat1)
    DoubleClick(form.ListBox2, 0)
    Assert.Equal(Dat1 + Dat1, Saved("dat/1000000001.dat.txt"))
    Assert.Contains("[1000000001.dat<>スレA (3)]を手動取得", Log())
  End Sub

  ''' <summary>
  ''' MenuItem7 shows the selected task's file, MenuItem10 removes it and adds its dat name to the
  ''' ignore list in TextBox4, and MenuItem6 removes one without ignoring it.
  ''' </summary>
  <Fact> Public Sub TaskMenuShowsIgnoresAndRemoves()
    Start()
    DoubleClick(form.ListBox1, 0)
    DoubleClick(form.ListBox1, 1)
    form.ListBox2.SelectedIndex = 0
    form.MenuItem7.PerformClick()
    Assert.Contains("1000000001.dat.txt", form.AxWebBrowser1.Text)
    form.MenuItem10.PerformClick()
    Assert.Equal({"1000000002.dat<>スレB (1)"}, Tasks())
    Assert.Equal("1000000001.dat" & vbCrLf, form.TextBox4.Text)
    form.ListBox2.SelectedIndex = 0
    form.MenuItem6.PerformClick()
    Assert.Empty(Tasks())
    Assert.Contains("[1000000002.dat<>スレB (1)]をタスクから削除", Log())
  End Sub

  ''' <summary>
  ''' Thread A was double-clicked last, so MenuItem4 refreshes A; once A's dat is gone and CheckBox7
  ''' is on, A is dropped, and a further click leaves B untouched.
  ''' </summary>
  <Fact> Public Sub DatMenuRefreshesCurrentThreadAndDropsItWhenFallen()
    Start()
    DoubleClick(form.ListBox1, 1)
    DoubleClick(form.ListBox1, 0)
    Serve("ex14.2ch.net/news4vip/dat/1000000001.dat", Dat1 + Dat1)
    form.MenuItem4.PerformClick()
    Assert.Equal(Dat1 + Dat1, Saved("dat/1000000001.dat.txt"))
    form.CheckBox7.Checked = True
    File.Delete(Path.Combine(Board, "ex14.2ch.net/news4vip/dat/1000000001.dat"))
    form.MenuItem4.PerformClick()
    Assert.Equal({"1000000002.dat<>スレB (1)"}, Tasks())
    form.MenuItem4.PerformClick()
    Assert.Equal({"1000000002.dat<>スレB (1)"}, Tasks())
  End Sub

  <Fact> Public Sub TimerFetchesTasksInTurnAndRefreshesSubject()
    Start()
    DoubleClick(form.ListBox1, 0)
    DoubleClick(form.ListBox1, 1)
    form.CheckBox5.Checked = True
    Assert.True(form.Timer1.Enabled)
    form.CheckBox1.Checked = True
    Serve("ex14.2ch.net/news4vip/subject.txt", "1000000005.dat<>新スレ (1)" & vbLf)
    File.Delete(Path.Combine(Work, "dat/1000000002.dat.txt"))
    ' Ticks are raised directly instead of waiting out the interval.
    Raise(form.Timer1, "OnTick", EventArgs.Empty)
    ' The first tick fetches the first task and, with CheckBox1 on, reloads the subject list; the
    ' second tick fetches the next task, rewriting the deleted local copy.
    Assert.Contains("[1000000001.dat<>スレA (3)]を自動取得", Log())
    Assert.Equal("1000000005.dat<>新スレ (1)", form.ListBox1.Items(0))
    Raise(form.Timer1, "OnTick", EventArgs.Empty)
    Assert.Contains("[1000000002.dat<>スレB (1)]を自動取得", Log())
    Assert.Equal(Dat2, Saved("dat/1000000002.dat.txt"))
  End Sub

  ''' <summary>
  ''' CheckBox8 stays disabled until CheckBox3 is on; with CheckBox4 and the condition ID bbbb in
  ''' blue, the HTML made from A colours post 2 only.
  ''' </summary>
  <Fact> Public Sub FetchedDatBecomesColouredHtmlShownInViewer()
    Start()
    Assert.False(form.CheckBox8.Enabled)
    form.CheckBox3.Checked = True
    form.CheckBox8.Checked = True
    form.CheckBox4.Checked = True
    form.TextBox3.Text = "bbbb"
    form.ComboBox1.Text = "ID"
    form.ComboBox2.Text = "blue"
    Click(form.Button3)
    DoubleClick(form.ListBox1, 0)
    Dim html As String = Saved("html/スレA.html")
    Assert.StartsWith("<HTML><HEAD><TITLE>スレA</TITLE>", html)
    Assert.Contains("<A NAME=3>3</A> :<B>名無し", html)
    ' The dat's ../test/read.cgi/…/1 link becomes a jump to the in-page anchor #1.
    Assert.Contains("<a href=""#1"" target=""_blank"">&gt;&gt;1</a>", html)
    Assert.Contains("<A NAME=2>2</A> :<B><font color=blue>名無し  sage", html)
    ' Splitting on <font yields one more piece than there are tags, so this asserts exactly one
    ' coloured post.
    Assert.Equal(1, html.Split({"<font"}, StringSplitOptions.None).Length - 1)
    Assert.Contains("\html\スレA.html" & vbCrLf & vbCrLf & "<HTML>", form.AxWebBrowser1.Text)
    form.CheckBox3.Checked = False
    ' Turning CheckBox3 off both disables and clears CheckBox8.
    Assert.False(form.CheckBox8.Enabled Or form.CheckBox8.Checked)
  End Sub

  ''' <summary>
  ''' The file name replaces \, / and ?, so the title ..\..\A/B?スレB becomes .._.._A_B_スレB.html
  ''' inside html, while the page's TITLE keeps it unchanged.
  ''' </summary>
  <Fact> Public Sub HtmlFileNameKeepsTitleInsideTheHtmlFolder()
    Serve("ex14.2ch.net/news4vip/dat/1000000002.dat", "名無し<><>2007/01/01 01:00:00 ID:dddd<> 二 <>..\..\A/B?スレB" & vbLf)
    Start()
    form.CheckBox3.Checked = True
    DoubleClick(form.ListBox1, 1)
    ' The raw title from html under Work would climb two folders to the temp folder, so nothing
    ' may be created there.
    Assert.False(File.Exists(Path.Combine(Path.GetTempPath(), "A", "B?スレB.html")))
    Assert.StartsWith("<HTML><HEAD><TITLE>..\..\A/B?スレB</TITLE>", Saved("html/.._.._A_B_スレB.html"))
  End Sub

  ''' <summary>
  ''' An empty colour is stored as red, the ComboBox1 text carries over to the third condition, and
  ''' color.txt and ComboBox2 get each colour once, in order first used.
  ''' </summary>
  <Fact> Public Sub ColouringConditionsAreAddedAndRemoved()
    Start()
    form.TextBox3.Text = "aaaa"
    form.ComboBox1.Text = "ID"
    form.ComboBox2.Text = "blue"
    Click(form.Button3)
    form.TextBox3.Text = "sage"
    form.ComboBox1.Text = "メール"
    form.ComboBox2.Text = ""
    Click(form.Button3)
    form.TextBox3.Text = "cccc"
    form.ComboBox2.Text = "blue"
    Click(form.Button3)
    Assert.Equal({"aaaa<>ID<>blue", "sage<>メール<>red", "cccc<>メール<>blue"}, form.ListBox3.Items.Cast(Of String)())
    Assert.Equal("blue" & vbCrLf & "red" & vbCrLf, File.ReadAllText(Path.Combine(Work, "color.txt")))
    Assert.Equal({"blue", "red"}, form.ComboBox2.Items.Cast(Of String)())
    form.ListBox3.SelectedIndex = 0
    ' MenuItem8 deletes the selected condition, here the first.
    form.MenuItem8.PerformClick()
    Assert.Equal({"sage<>メール<>red", "cccc<>メール<>blue"}, form.ListBox3.Items.Cast(Of String)())
  End Sub

  ''' <summary>
  ''' An empty search word writes nothing; after Enter and the button, search.txt holds the word
  ''' once, and with CheckBox7 on, a fallen thread's second double-click adds no second task.
  ''' </summary>
  <Fact> Public Sub SearchFindsThreadsRemembersWordsAndAddsResults()
    Start()
    form.ComboBox3.Text = ""
    Click(form.Button4)
    Assert.Equal("", File.ReadAllText(Path.Combine(Work, "search.txt")))
    form.ComboBox3.Text = "スレB"
    Raise(form.ComboBox3, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    Click(form.Button4)
    Assert.Equal({"1000000002.dat<>スレB (1)"}, form.ListBox4.Items.Cast(Of String)())
    Assert.Equal("スレB" & vbCrLf, File.ReadAllText(Path.Combine(Work, "search.txt")))
    DoubleClick(form.ListBox4, 0)
    Assert.Equal({"1000000002.dat<>スレB (1)"}, Tasks())
    Assert.Equal(Dat2, Saved("dat/1000000002.dat.txt"))
    form.CheckBox7.Checked = True
    File.Delete(Path.Combine(Board, "ex14.2ch.net/news4vip/dat/1000000002.dat"))
    DoubleClick(form.ListBox4, 0)
    Assert.Single(Tasks())
  End Sub

  ''' <summary>
  ''' With CheckBox7 off the fall is logged and the row still joins the tasks; with it on, the
  ''' repeat fetch of B records B in del_dat.txt and TextBox4 while the tasks stay B then A.
  ''' </summary>
  <Fact> Public Sub FallenThreadIsLoggedRemovedAndIgnored()
    File.Delete(Path.Combine(Board, "ex14.2ch.net/news4vip/dat/1000000002.dat"))
    Start()
    DoubleClick(form.ListBox1, 1)
    Assert.Contains("スレB (1)は見つからないかdat落ちしました", Log())
    Assert.Single(Tasks())
    form.CheckBox7.Checked = True
    DoubleClick(form.ListBox1, 0)
    DoubleClick(form.ListBox1, 1)
    Assert.Equal({"1000000002.dat<>スレB (1)", "1000000001.dat<>スレA (3)"}, Tasks())
    Assert.Equal("1000000002.dat" & vbCrLf, File.ReadAllText(Path.Combine(Work, "del_dat.txt")))
    Assert.Equal("1000000002.dat" & vbCrLf, form.TextBox4.Text)
  End Sub

  ''' <summary>
  ''' With CheckBox6 on, after both fetches the thread linked as 1000000003 joins the tasks, and the
  ''' one linked as 1000000004 is skipped because it is on the ignore list.
  ''' </summary>
  <Fact> Public Sub LinkedThreadsJoinTasksUnlessIgnored()
    File.WriteAllText(Path.Combine(Work, "del_dat.txt"), "1000000004.dat" & vbCrLf)
    Start()
    form.CheckBox6.Checked = True
    DoubleClick(form.ListBox1, 0)
    DoubleClick(form.ListBox2, 0)
    Assert.Equal({"1000000001.dat<>スレA (3)", "1000000003.dat<>自動追加"}, Tasks())
  End Sub

  ''' <summary>
  ''' A local copy of 1001 posts is reported as past 1000 and left as it was, not replaced by the
  ''' served Dat1.
  ''' </summary>
  <Fact> Public Sub SavedDatOver1000IsNotSavedAgain()
    Dim full As String = String.Concat(Enumerable.Repeat(Dat2, 1001))
    File.WriteAllText(Path.Combine(Work, "dat/1000000001.dat.txt"), full, SJIS)
    Start()
    DoubleClick(form.ListBox1, 0)
    Assert.Contains("[スレA (3)]は1000を超えました", Log())
    Assert.Equal(full, Saved("dat/1000000001.dat.txt"))
  End Sub

  ''' <summary>
  ''' CheckBox1 alone keeps LF endings; with CheckBox2 also on, the refetched file is saved with
  ''' CRLF.
  ''' </summary>
  <Fact> Public Sub LineEndsSettingSavesCrLf()
    Start()
    form.CheckBox1.Checked = True
    DoubleClick(form.ListBox1, 0)
    Assert.Equal(Dat1, Saved("dat/1000000001.dat.txt"))
    form.CheckBox2.Checked = True
    DoubleClick(form.ListBox2, 0)
    Assert.Equal(Dat1.Replace(vbLf, vbCrLf), Saved("dat/1000000001.dat.txt"))
  End Sub

  ''' <summary>
  ''' A letter's KeyPress is marked handled, so it is rejected, while a digit passes; Button2 then
  ''' applies the text to Timer1.Interval and logs it.
  ''' </summary>
  <Fact> Public Sub IntervalTakesDigitsOnly()
    Start()
    Dim letter As New KeyPressEventArgs("a"c)
    Dim digit As New KeyPressEventArgs("5"c)
    Raise(form.TextBox2, "OnKeyPress", letter)
    Raise(form.TextBox2, "OnKeyPress", digit)
    Assert.True(letter.Handled)
    Assert.False(digit.Handled)
    form.TextBox2.Text = "12345"
    Click(form.Button2)
    Assert.Equal(12345, form.Timer1.Interval)
    Assert.Contains("取得時間を12345に変更", Log())
  End Sub

  ''' <summary>
  ''' Button2 applies the interval and Button5 saves; the second Start reads the same Work folder,
  ''' so the new form shows 45000 and the switches in CheckBox1 to CheckBox8 order.
  ''' </summary>
  <Fact> Public Sub SavedSettingsAreReadBackAtNextStart()
    Start()
    form.CheckBox3.Checked = True
    form.CheckBox6.Checked = True
    Assert.Contains("[設定]-[dat取得時に自動HTML変換]をオンにしました", Log())
    form.TextBox2.Text = "45000"
    Click(form.Button2)
    Click(form.Button5)
    Start()
    Assert.Equal(45000, form.Timer1.Interval)
    Assert.Equal({False, False, True, False, False, True, False, False},
      {form.CheckBox1.Checked, form.CheckBox2.Checked, form.CheckBox3.Checked, form.CheckBox4.Checked,
       form.CheckBox5.Checked, form.CheckBox6.Checked, form.CheckBox7.Checked, form.CheckBox8.Checked})
  End Sub

  ''' <summary>
  ''' Each log row begins with today's date in the current culture's short form; Button1 clears the
  ''' log and then logs the clearing, leaving one row.
  ''' </summary>
  <Fact> Public Sub LogIsDatedAndCleared()
    Start()
    Assert.StartsWith(CStr(Today) + " ", form.ListBox5.Items(0))
    Click(form.Button1)
    Assert.Single(form.ListBox5.Items)
    Assert.EndsWith(" ログを消去", form.ListBox5.Items(0))
  End Sub
End Class
