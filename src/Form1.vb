Imports System.IO
Imports System.Net

Public Class Form1

    ' data
    Dim subject As String = IO.Directory.GetCurrentDirectory() + "\subject.txt"
    ''' <summary>
    ''' Folder where each thread's raw data is saved as "&lt;key&gt;.txt"; getdat writes there and
    ''' refuses any key whose file path resolves outside it.
    ''' </summary>
    Dim dat_dir As String = IO.Directory.GetCurrentDirectory() + "\dat"
    ''' <summary>
    ''' Thread-list address, fetched at load, from MenuItem3, and on every timer tick while
    ''' CheckBox1 is checked.
    ''' </summary>
    Dim home As String = "http://ex14.2ch.net/news4vip/subject.txt"
    ''' <summary>
    ''' Compared as an exact string with the version field of the startup check response, and also
    ''' sent in that request's User-Agent.
    ''' </summary>
    Dim ver As String = My.Application.Info.Version.ToString
    ''' <summary>
    ''' Round-robin position in ListBox2 used by Timer1_Tick: each tick fetches the entry at this
    ''' index and then adds one, wrapping to 0 once it reaches the count, so with three tasks the
    ''' order is 0, 1, 2, 0.
    ''' </summary>
    Dim getind As Integer
    ''' <summary>
    ''' True while TextBox2 has focus, so the timer tick does not overwrite an interval the user is
    ''' still typing.
    ''' </summary>
    Dim interval_focused As Boolean
    ''' <summary>
    ''' Slot 0 holds the key and slot 1 the title of the thread most recently added by double-click;
    ''' MenuItem4 refetches from these.
    ''' </summary>
    Dim act_dat(2) As String
    ''' <summary>
    ''' Newline-separated thread keys removed from the task list; loaded from del_dat.txt at
    ''' startup, appended by getdat and MenuItem10, mirrored in TextBox4, and searched by getdat so
    ''' removed threads are not re-added from links.
    ''' </summary>
    Dim del_dat As String = ""

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期化処理を InitializeComponent() 呼び出しの後に追加してください。
    End Sub

#Region " Private Method "
  ''' <summary>
  ''' Startup runs in a fixed order: the remote check (which may end the process), showing the form,
  ''' fetching the thread list, applying Manny3.ini, then loading the history files, so the list
  ''' fetch happens before saved settings take effect.
  ''' </summary>
  Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dim ini_index As Single
    Dim ini_line As String
    ''******************************Ver UP チェック****************************************
    Dim check As New WebClient
    check.Headers.Add("User-Agent", "Monazilla/1.00(Manny/" + ver + ")")
    ' The response is decoded as Shift_JIS and split on "<>"; field 0 is a status code, field 1 a
    ' version, field 2 a link and field 3 a message, and strData only holds six fields (indexes 0
    ' to 5).
    Dim check_dat() As Byte = check.DownloadData("http://updates.example/manny3.txt")
    Dim en As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
    Dim check_data As String = en.GetString(check_dat)
    Dim SplitWord = "<>"
    Dim strData(5) As String      '新しい配列を宣言
    Dim cntRow As Integer = 0      '行数カウント用
    ' A limit of -1 means no limit on the number of pieces returned by Split.
    For Each col As String In Split(check_data, SplitWord, -1, CompareMethod.Text)
      strData(cntRow) = col
      cntRow += 1
    Next
    ' Code "1" shows a message and ends the program; "2" matters only when the version differs;
    ' "3" shows field 3 and carries on; any other code continues silently.
    Select Case strData(0)
      Case "1"
        MsgBox("なんか規制入ってます")
        End
      Case "2"
        ' When the version matches, this branch does nothing and loading continues; otherwise the
        ' program ends whether or not the user chose to open the link.
        If ver <> strData(1) Then
          Dim answer As Integer = MsgBox("Ver" + strData(1).ToString + "が公開されています" + vbCrLf + "サイトに接続しますか？", MsgBoxStyle.YesNo)
          If (answer = MsgBoxResult.Yes) Then
            ' Only http and https links are passed to Process.Start, which hands them to the
            ' shell.
            If strData(2) Like "http://*" OrElse strData(2) Like "https://*" Then
              Process.Start(strData(2))
            End If
          End If
          End
        End If
      Case "3"
        MsgBox(strData(3))
    End Select
    ''******************************Ver UP チェック****************************************
    Dim reader As New IO.StreamReader(IO.Directory.GetCurrentDirectory() + "\Manny3.ini", en)
    NotifyIcon1.Text = Me.Text
    Me.Visible = True
    Me.WindowState = FormWindowState.Normal
    Me.Activate()
    add_log("Manny3を起動")
    getsubject(home)
    ' TextBox2 is filled before the ini interval is applied, so it shows the previous interval
    ' until a timer tick refreshes it.
    TextBox2.Text = Timer1.Interval.ToString
    While (reader.Peek > -1)
      ini_line = reader.ReadLine
      Select Case ini_index
        Case 0
          Timer1.Interval = ini_line
        Case 1
          CheckBox1.Checked = ini_line
        Case 2
          CheckBox2.Checked = ini_line
        Case 3
          CheckBox3.Checked = ini_line
        Case 4
          CheckBox4.Checked = ini_line
        Case 5
          CheckBox5.Checked = ini_line
        Case 6
          CheckBox6.Checked = ini_line
        Case 7
          CheckBox7.Checked = ini_line
        Case 8
          CheckBox8.Checked = ini_line
      End Select
      ini_index += 1
    End While
    reader.Close()
    ' Five history files are read from paths relative to the current directory, and each must
    ' exist; the progress bar steps through 0, 2, 4, 6 and 8, then reaches 10 and resets.
    For i = 0 To 4
      ProgressBar1.Value = i * 2
      Dim s As String = ""
      If i = 0 Then
        s = "search.txt"
      ElseIf i = 1 Then
        s = "color.txt"
      ElseIf i = 2 Then
        s = "dat.txt"
      ElseIf i = 3 Then
        s = "color_condition.txt"
      ElseIf i = 4 Then
        s = "del_dat.txt"
      End If
      Dim sr3 As New IO.StreamReader(s, System.Text.Encoding.Default)
      While Not sr3.Peek() = -1
        If i = 0 Then
          ComboBox3.Items.Add(sr3.ReadLine)
        End If
        If i = 1 Then
          ComboBox2.Items.Add(sr3.ReadLine)
        End If
        ' dat.txt and color_condition.txt are read line by line, but their contents are discarded.
        If i = 2 Or i = 3 Then
          sr3.ReadLine()
        End If
        ' ReadToEnd consumes the whole file, so this loop ends after a single pass for
        ' del_dat.txt.
        If i = 4 Then
          del_dat = sr3.ReadToEnd()
          TextBox4.Text = del_dat
        End If
      End While
      sr3.Close()
      Me.Update()
    Next
    ProgressBar1.Value = 10
    ProgressBar1.Value = 0
  End Sub
  ''' <summary>
  ''' URL is the thread file name taken from a list entry (key plus ".dat"), show is passed on to
  ''' dat_enc, and nowgetind is the task's ListBox2 index, where -1 disables automatic removal.
  ''' </summary>
  Private Sub getdat(ByVal URL As String, ByVal show As Integer, ByVal title As String, ByVal nowgetind As Single) 'datを取得する関数
    ProgressBar1.Maximum = 10
    ProgressBar1.Minimum = 0
    ProgressBar1.Value = 0
    Dim line As String
    Dim data As String
    Dim en As System.Text.Encoding
    Dim flname As String
    Dim index As Integer
    Dim index2 As Integer

    Dim c As New WebClient
    c.Headers.Add("User-Agent", "Monazilla/1.00(Manny/3.00)")
    ' The download is a blocking call, so the form does not respond until it finishes.
    Dim binaryData() As Byte = c.DownloadData("http://ex14.2ch.net/news4vip/dat/" + URL)
    ProgressBar1.Value = 2
    en = System.Text.Encoding.GetEncoding("Shift_JIS")
    data = en.GetString(binaryData)
    ' A body containing this fixed title is treated as a thread that could not be fetched: it is
    ' logged, optionally removed from the tasks, and nothing is saved.
    index2 = data.IndexOf("<title>もうずっと人大杉</title>")
    If (index2 > -1) Then
      ProgressBar1.Value = 10
      add_log(title + "は見つからないかdat落ちしました")
      ' The index check matters because MenuItem4 passes the result of FindString, which can be
      ' -1; And evaluates both sides.
      If CheckBox7.Checked = True And nowgetind > -1 Then
        ListBox2.Items.RemoveAt(nowgetind)
        del_dat += URL + vbCrLf
        TextBox4.Text = del_dat
        ' Appending to del_dat.txt keeps the removal across restarts, because Form1_Load reads
        ' this file back into del_dat.
        Dim del_file As New IO.StreamWriter("del_dat.txt", True, System.Text.Encoding.Default)
        del_file.Write(URL + vbCrLf)
        del_file.Close()
        add_log("[" + URL + "<>" + title + "]をタスクから自動消去しました")
      End If
      ProgressBar1.Value = 0
      Exit Sub
    End If

    ProgressBar1.Value = 5
    Dim match As String
    Dim count As Integer = 0
    Dim i As Integer
    Dim read_dat(10) As String    ' 行を要素に持つ配列を宣言します
    Dim link_pos As Integer = -1
    ' The is_under check rejects keys such as "..\x" whose resolved path would leave dat_dir.
    flname = dat_dir + "\" + URL + ".txt"
    If Not is_under(dat_dir, flname) Then
      ProgressBar1.Value = 0
      Exit Sub
    End If
    ' When a local copy exists, it is the old file that gets scanned, not the new download: its
    ' lines are counted and (with CheckBox6) its bodies are searched for links.
    If System.IO.File.Exists(flname) Then
      Dim sr2 As New IO.StreamReader(dat_dir & "\" + URL + ".txt", en)
      While (sr2.Peek() > -1)
        count += 1
        line = sr2.ReadLine
        ' The inner loop advances i itself, so a five-field line fills slots 0 to 4, leaves i at
        ' 5, and Next makes it 6, which ends the loop; lines with fewer than four fields are split
        ' again starting at a later slot.
        For i = 0 To 4
          Dim SplitWord = "<>"
          For Each substr As String In Split(line, SplitWord)
            read_dat(i) = substr
            i += 1
          Next
        Next
        If CheckBox6.Checked = True Then
          ' Field 3 is the post body; a link to another thread on the same board yields the ten
          ' characters after the prefix as a key, and Substring throws if fewer than ten
          ' characters remain.
          link_pos = read_dat(3).IndexOf("http://ex14.2ch.net/test/read.cgi/news4vip/")      'レス本文内のアドレス一致
          If (link_pos > -1) Then
            match = read_dat(3).Substring((link_pos + Len("http://ex14.2ch.net/test/read.cgi/news4vip/")), 10)
            ' Keys already recorded in del_dat are skipped, and auto_add also skips keys already
            ' in the task list.
            Dim ind As Integer = del_dat.IndexOf(match)
            If (ind = -1) Then
              auto_add(match)
            End If
          End If
        End If
      End While
      ' An existing file of 1001 lines or more is treated as finished, so it is neither
      ' overwritten nor shown.
      If count >= 1001 Then
        ProgressBar1.Value = 10
        add_log("[" + title + "]は1000を超えました")
        ProgressBar1.Value = 0
        sr2.Close()
        Exit Sub
      End If
      sr2.Close()
    Else
      ' With no local copy, the fresh download is checked for this fixed closing post; if it is
      ' found, nothing is saved.
      index = data.IndexOf("<><>Over 1000 Thread<> 　＊　 　　　+　　　　巛 ヽ<BR>　　　　　　　　　　　　〒　!　　　+　　　　。　　　　　+　　　　。　　　　　＊　 　　　。<BR>　 　　　　+　　　　。　 | 　|<BR>　　　＊　 　　　+　　 /　/　　　イヤッッホォォォオオォオウ！<BR>　　　　　　 ∧＿∧ /　/<BR>　　　　　　（´∀｀　/　/　+　　　　。　　　　　+　　　　。　　　＊　 　　　。<BR>　　　　　　,-　　　　　ｆ<BR>　　　　　 / ｭﾍ　　　　| ＊　 　　　+　　　　。　　　　　+　　　。　+　　　　　　　　このスレッドは１０００を超えました。<BR>　　　　　〈＿｝ ）　　　|　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　次スレも…VIPクオリティ！！<BR>　　　　　　　 /　　　　! +　　　　。　　　　　+　　　　+　　　　　＊　　　　　　　　　http://ex14.2ch.net/news4vip/ <BR>　　　　　　 ./　　,ﾍ　 |<BR>　ｶﾞﾀﾝ　||| j　　/　|　 | |||<BR>―――――――――――― <BR> <>")
      ''1000を超えているならReturn
      If (index > -1) Then
        ProgressBar1.Value = 10
        add_log("[" + title + "]は1000を超えました")
        ProgressBar1.Value = 0
        Exit Sub
      End If
    End If
    ' The file is overwritten in Shift_JIS, the same encoding the download was decoded with, so
    ' dat_enc can read it back with code page 932.
    Dim sw As New IO.StreamWriter(dat_dir & "\" + URL + ".txt", False, en)
    ' CheckBox2 turns every LF into CRLF before writing.
    If CheckBox2.Checked = True Then
      data = data.Replace(vbLf, vbCrLf)
    End If
    sw.Write(data)
    ProgressBar1.Value = 10
    sw.Close()
    ' dat_enc reopens the file written above, so the writer must be closed before this point.
    If CheckBox3.Checked = True Then
      dat_enc(URL, show)
    Else
      AxWebBrowser1.Navigate(dat_dir & "\" + URL + ".txt")
    End If
    ProgressBar1.Value = 0
  End Sub

  ''' <summary>
  ''' On Error GoTo sends any failure in the download, decoding or writing to L0; because ListBox1
  ''' was cleared first, it stays empty or partly filled after an error. Splitting on LF turns a
  ''' trailing newline into one empty final entry.
  ''' </summary>
  Private Sub getsubject(ByVal URL As String)
    On Error GoTo L0
    ListBox1.Items.Clear()
    Dim binaryData() As Byte
    Dim SplitWord As String
    Dim en As System.Text.Encoding
    Dim data As String
    Dim sw As IO.StreamWriter
    Dim c As New WebClient
    c.Headers.Add("User-Agent", "Monazilla/1.00(Manny/3.00)")
    binaryData = c.DownloadData(URL)
    en = System.Text.Encoding.GetEncoding("Shift_JIS")
    data = en.GetString(binaryData)
    sw = New IO.StreamWriter(subject, False, System.Text.Encoding.Default)
    sw.Write(data)
    sw.Close()
    SplitWord = vbLf
    For Each col As String In Split(data, SplitWord, -1, CompareMethod.Text)
      ListBox1.Items.Add(col)
    Next
    add_log("subject.txtを更新")
    Exit Sub
' This label is reached only through the error handler, because the success path exits just before
' it.
L0:
    MsgBox(URL + "は見つかりませんでした")
  End Sub

  ''' <summary>
  ''' Entries have the form "key&lt;&gt;title"; an empty selection does nothing, and line() holds at
  ''' most three fields. The new task is fetched with its own index (the last item), so automatic
  ''' removal in getdat deletes that same entry.
  ''' </summary>
  Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
    Dim line(2) As String
    Dim cntCol As Integer

    If ListBox1.SelectedItem = Nothing Or ListBox1.SelectedItem = "" Then
    Else
      ListBox2.Items.Add(ListBox1.SelectedItem)

      Dim SplitWord = "<>"
      Dim strLine As String = ListBox1.SelectedItem
      For Each col As String In Split(strLine, SplitWord)
        line(cntCol) = col
        cntCol += 1
      Next

      ''getdat関数を渡す
      getdat(line(0), 0, line(1), ListBox2.Items.Count - 1)
      ' act_dat is set only after getdat returns, so MenuItem4 repeats this thread.
      act_dat(0) = line(0)
      act_dat(1) = line(1)
      add_log("[" + line(1) + "]をタスクに追加")
    End If
  End Sub
  ''' <summary>
  ''' Each tick fetches one task in round-robin order without showing it (show is 1). The index is
  ''' wrapped first because removals may have shortened the list.
  ''' </summary>
  Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
    Dim line(2) As String
    Dim cntCol As Integer
    If (ListBox2.Items.Count = 0) Then
      ' タスクにアイテムがなければ終了
      Exit Sub
    End If
    If getind >= ListBox2.Items.Count Then
      getind = 0
    End If
    Dim SplitWord = "<>"
    Dim strLine As String = ListBox2.Items(getind)
    For Each col As String In Split(strLine, SplitWord)
      line(cntCol) = col
      cntCol += 1
    Next
    ' Setting the bar and calling Update repaints the form before the blocking download in getdat.
    ProgressBar1.Value = 10
    Me.Update()
    getdat(line(0), 1, line(1), getind)
    add_log("[" + line(0) + "<>" + line(1) + "]を自動取得")
    If interval_focused <> True Then
      TextBox2.Text = Timer1.Interval.ToString
    End If
    If CheckBox1.Checked = True Then
      getsubject(home)
    End If
    ' If getdat removed the current entry, the next one shifts into this index and the increment
    ' skips it: with A, B, C and getind 1, removing B leaves C at 1, getind becomes 2, and C waits
    ' a full round.
    getind += 1
  End Sub
  Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
    getsubject(home)
  End Sub

  ''' <summary>
  ''' FindString returns the first entry starting with the saved key, or -1, in which case no
  ''' automatic removal happens.
  ''' </summary>
  Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
    getdat(act_dat(0), 1, act_dat(1), ListBox2.FindString(act_dat(0)))
  End Sub

  ''' <summary>
  ''' Removes the selected task without recording its key in del_dat, unlike MenuItem10; On Error
  ''' Resume Next covers the case of no selection.
  ''' </summary>
  Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
    On Error Resume Next
    Dim temp As String = ListBox2.SelectedItem
    ListBox2.Items.Remove(ListBox2.SelectedItem)
    add_log("[" + temp + "]をタスクから削除")
  End Sub

  ''' <summary>
  ''' Manual fetch of the selected task, shown in the browser because show is 0.
  ''' </summary>
  Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
    Dim line(2) As String
    Dim cntCol As Integer

    If (ListBox2.Items.Count = 0) Then
      ' タスクにアイテムがなければ終了
      Exit Sub
    End If

    Dim SplitWord = "<>"
    Dim strLine As String = ListBox2.SelectedItem
    For Each col As String In Split(strLine, SplitWord)
      line(cntCol) = col
      cntCol += 1
    Next
    getdat(line(0), 0, line(1), ListBox2.SelectedIndex)
  End Sub

  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    ListBox5.Items.Clear()
    ListBox5.Items.Add(Today + " " + TimeOfDay + " " + "ログを消去")
  End Sub

  ''' <summary>
  ''' Every key below "0" is blocked, which includes Backspace, so only the characters 0 to 9 are
  ''' accepted.
  ''' </summary>
  Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
    If e.KeyChar < "0"c Or e.KeyChar > "9"c Then
      e.Handled = True
    End If
  End Sub
  Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
    ' The text converts implicitly to Integer, so an empty box throws here.
    Timer1.Interval = TextBox2.Text
    add_log("取得時間を" + TextBox2.Text + "に変更")
  End Sub
  ''' <summary>
  ''' Each entry is prefixed with the date and time, and selecting the last item scrolls the log to
  ''' it.
  ''' </summary>
  Private Sub add_log(ByVal log As String)
    ListBox5.Items.Add(Today + " " + TimeOfDay + " " + log)
    If Not ListBox5.Items.Count <= 0 Then
      ListBox5.SelectedIndex = ListBox5.Items.Count - 1
    End If
  End Sub
  Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
    interval_focused = True
  End Sub

  Private Sub TextBox2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.LostFocus
    interval_focused = False
  End Sub

  ''' <summary>
  ''' Minimizing hides the window, leaving only the tray icon; MenuItem1 or double-clicking the icon
  ''' brings it back.
  ''' </summary>
  Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    If Me.WindowState = FormWindowState.Minimized Then
      Me.Visible = False
    End If

  End Sub

  Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
    Me.Visible = True
    If Me.WindowState = FormWindowState.Minimized Then
      Me.WindowState = FormWindowState.Normal
    End If
    Me.Activate()
  End Sub

  ''' <summary>
  ''' Me.Close goes through Form1_Closing, so the user still has to confirm.
  ''' </summary>
  Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
    Me.Close()
  End Sub

  Private Sub NotifyIcon1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.DoubleClick
    Me.Visible = True
    If Me.WindowState = FormWindowState.Minimized Then
      Me.WindowState = FormWindowState.Normal
    End If
    Me.Activate()
  End Sub

  ''' <summary>
  ''' Same parsing as the other handlers; the selected task is fetched and shown.
  ''' </summary>
  Private Sub ListBox2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox2.DoubleClick
    Dim line(2) As String
    Dim cntCol As Integer

    If (ListBox2.Items.Count = 0) Then
      ' タスクにアイテムがなければ終了
      Exit Sub
    End If

    Dim SplitWord = "<>"
    Dim strLine As String = ListBox2.SelectedItem
    For Each col As String In Split(strLine, SplitWord)
      line(cntCol) = col
      cntCol += 1
    Next
    ''getdat関数を渡す
    getdat(line(0), 0, line(1), ListBox2.SelectedIndex)
    add_log("[" + line(0) + "<>" + line(1) + "]を手動取得")
  End Sub
  ''' <summary>
  ''' fn is the key as passed to getdat (for example "123.dat"); the saved file is read with code
  ''' page 932, each line's fields 0 to 3 become one numbered, anchored post, the title comes from
  ''' field 4 of the first line, and the page is written to html\&lt;title&gt;.html.
  ''' </summary>
  Private Sub dat_enc(ByVal fn As String, ByVal show As Integer)
    Dim i As Single
    Dim intCheck As Integer

    Dim reader As New IO.StreamReader(Directory.GetCurrentDirectory() + "\dat\" + fn + ".txt", System.Text.Encoding.GetEncoding(932))
    Dim BLine As String = ""
    Dim read_dat(10) As String
    Dim title As String = ""
    Dim data2 As String = ""
    intCheck = -1
    Dim current_path As String = Directory.GetCurrentDirectory()

    '自スレへのリンクを置き換えるスレッドのキー
    Dim thread_key As String = fn.Replace(current_path + "\dat\", "")
    thread_key = thread_key.Replace(".dat", "")
    thread_key = thread_key.Replace(".txt", "")

    While (reader.Peek > -1)
      i += 1
      BLine = reader.ReadLine
      Dim i2 As Single = 0

      ' For a five-field line, the first pass leaves i2 at 6, so a second pass writes the same
      ' fields into slots 6 to 10 and i2 ends at 12; slots 0 to 4 keep the values from the first
      ' pass.
      Do
        For Each substr As String In Split(BLine, "<>")
          read_dat(i2) = substr
          i2 += 1
        Next
        i2 += 1
      Loop While i2 <= 7

      If i = 1 Then
        title = read_dat(4)
      End If

      Dim re_array(5) As String
      read_dat(3) = read_dat(3).Replace("<br>", "<BR>" + vbCrLf)
      ' A relative link such as "../test/read.cgi/news4vip/123/5" becomes "#5", which jumps to <A
      ' NAME=5>.
      read_dat(3) = read_dat(3).Replace("../test/read.cgi/news4vip/" + thread_key + "/", "#")
      Dim p As String = ""
      ' Each rule in ListBox3 is "word<>field<>color"; the field labels map to read_dat 0, 2, 1
      ' and 3, and the first matching rule colors the post header. intCheck is not reset, so a
      ' rule with an unknown label reuses the previous result.
      If CheckBox4.Checked = True Then
        If ListBox3.Items.Count <= 0 Then
          p = "<A NAME=" + i.ToString + ">" + i.ToString + "</A> :<B>" + read_dat(0) + "  " + read_dat(1) + vbCrLf + read_dat(2) + "</B><BR>" + vbCrLf + read_dat(3) + "<HR>" + vbCrLf + vbCrLf
        End If
        For x As Integer = 1 To ListBox3.Items.Count     ''まずは色づけ条件を分割
          Dim i3 As Integer = x - 1
          Dim strLine As String = ListBox3.Items(i3)
          Dim SplitWord = "<>"
          Dim cntRow As Integer = 0
          For Each col As String In Split(strLine, SplitWord)
            re_array(cntRow) = col
            cntRow += 1
          Next
          If re_array(1) = "名前" Then
            intCheck = read_dat(0).IndexOf(re_array(0))
          End If
          If re_array(1) = "ID" Then
            intCheck = read_dat(2).IndexOf(re_array(0))
          End If
          If re_array(1) = "メール" Then
            intCheck = read_dat(1).IndexOf(re_array(0))
          End If
          If re_array(1) = "本文" Then
            intCheck = read_dat(3).IndexOf(re_array(0))
          End If
          If intCheck > -1 Then
            p = "<A NAME=" + i.ToString + ">" + i.ToString + "</A> :<B><font color=" + re_array(2) + ">" + read_dat(0) + "  " + read_dat(1) + vbCrLf + read_dat(2) + "</B></font><BR>" + vbCrLf + read_dat(3) + "<HR>" + vbCrLf + vbCrLf
            Exit For
          Else
            p = "<A NAME=" + i.ToString + ">" + i.ToString + "</A> :<B>" + read_dat(0) + "  " + read_dat(1) + vbCrLf + read_dat(2) + "</B><BR>" + vbCrLf + read_dat(3) + "<HR>" + vbCrLf + vbCrLf
          End If
        Next
        data2 = data2 + p
      Else
        data2 = data2 + "<A NAME=" + i.ToString + ">" + i.ToString + "</A> :<B>" + read_dat(0) + "  " + read_dat(1) + vbCrLf + read_dat(2) + "</B><BR>" + vbCrLf + read_dat(3) + "<HR>" + vbCrLf + vbCrLf
      End If
    End While
    reader.Close()

    data2 = "<HTML><HEAD><TITLE>" + title + "</TITLE></HEAD><BODY>" + vbCrLf + data2 + vbCrLf + "</BODY></HTML>"
    ' Characters not allowed in file names are replaced with "_", so "a/b" becomes "a_b"; the html
    ' folder must already exist for the writer that follows.
    Dim html_name As String = String.Join("_", title.Split("\/:*?""<>|".ToCharArray()))
    Dim html_path As String = current_path + "\html\" + html_name + ".html"
    If Not is_under(current_path + "\html", html_path) Then
      Exit Sub
    End If
    Dim sw As New IO.StreamWriter(html_path, False, System.Text.Encoding.GetEncoding(932))
    sw.Write(data2)
    sw.Close()
    ' show 0 (manual fetches) navigates the browser; show 1 (timer and MenuItem4) only saves the
    ' page.
    If show = 0 Then
      If CheckBox8.Checked = True Then
        AxWebBrowser1.Navigate(Directory.GetCurrentDirectory + "\html\" + html_name + ".html")
      Else
        AxWebBrowser1.Navigate(dat_dir + "\" + fn + ".txt")
      End If
    End If

    add_log("[" + fn + "<>" + title + "をHTMLに自動変換しました")
  End Sub
  ''' <summary>
  ''' Both paths are fully resolved, and root ends in exactly one separator, so "C:\app\dat" accepts
  ''' "C:\app\dat\x.txt" but rejects "C:\app\data\x.txt"; the comparison ignores case.
  ''' </summary>
  Private Function is_under(ByVal base_dir As String, ByVal target As String) As Boolean
    Dim root As String = Path.GetFullPath(base_dir).TrimEnd(Path.DirectorySeparatorChar) + Path.DirectorySeparatorChar
    Return Path.GetFullPath(target).StartsWith(root, StringComparison.OrdinalIgnoreCase)
  End Function
  ''' <summary>
  ''' The rule is always added to ListBox3, but the color is saved to ComboBox2 and color.txt, and
  ''' the addition logged, only when it is not already in the list.
  ''' </summary>
  Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
    Dim a1 As Integer
    Dim cp As Integer
    If TextBox3.Text = "" Then
      MsgBox("ワードを設定してください")
      Exit Sub
    End If
    If ComboBox2.Text = "" Then
      ComboBox2.Text = "red"
    End If
    ListBox3.Items.Add(TextBox3.Text + "<>" + ComboBox1.Text + "<>" + ComboBox2.Text)
    Dim temp As String = ComboBox2.Text
    If ComboBox2.Items.Count <= 0 Then
    Else
      While (cp < ComboBox2.Items.Count)
        Dim temp2 As String = ComboBox2.Items.Item(cp)
        ' Converting Boolean to Integer gives -1 for True, so -1 means the color already exists.
        a1 = temp2.Equals(temp)
        If a1 = -1 Then
          Exit Sub
        End If
        cp += 1
      End While
    End If
    ComboBox2.Items.Add(temp)
    Dim sw As New IO.StreamWriter("color.txt", True, System.Text.Encoding.Default)
    sw.Write(temp + vbCrLf)
    sw.Close()
    add_log(TextBox3.Text + "<>" + ComboBox1.Text + "<>" + ComboBox2.Text + "を色付け条件に追加")
  End Sub

  Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
    On Error Resume Next
    Dim temp As String = ListBox3.SelectedItem
    ListBox3.Items.Remove(ListBox3.SelectedItem)
    add_log("[" + temp + "]を色付け条件から削除")
  End Sub

  Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
    If CheckBox2.Checked = True Then
      add_log("[設定]-[datをレスごとに改行する]をオンにしました")
    Else
      add_log("[設定]-[datをレスごとに改行する]をオフにしました")
    End If
  End Sub

  Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
    If CheckBox1.Checked = True Then
      add_log("[設定]-[dat取得と同時にsubject.txtも更新する]をオンにしました")
    Else
      add_log("[設定]-[dat取得と同時にsubject.txtも更新する]をオフにしました")
    End If
  End Sub

  ''' <summary>
  ''' Turning CheckBox3 off also clears and disables CheckBox8, because that option applies only to
  ''' HTML conversion.
  ''' </summary>
  Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
    If CheckBox3.Checked = True Then
      add_log("[設定]-[dat取得時に自動HTML変換]をオンにしました")
      CheckBox8.Enabled = True
    Else
      add_log("[設定]-[dat取得時に自動HTML変換]をオフにしました")
      CheckBox8.Enabled = False
      CheckBox8.Checked = False
    End If
  End Sub

  Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
    If CheckBox4.Checked = True Then
      add_log("[設定]-[変換時に色付けをする]をオンにしました")
    Else
      add_log("[設定]-[変換時に色付けをする]をオフにしました")
    End If
  End Sub

  Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
    If CheckBox5.Checked = True Then
      add_log("[設定]-[タスク内のdatを自動取得する]をオンにしました")
      ' CheckBox5 is the only control in this class that starts or stops Timer1.
      Timer1.Enabled = True
    Else
      add_log("[設定]-[タスク内のdatを自動取得する]をオフにしました")
      Timer1.Enabled = False
    End If
  End Sub

  Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
    search()
  End Sub

  ''' <summary>
  ''' Handles search results exactly like ListBox1 entries: the result is added as a task, fetched
  ''' and shown.
  ''' </summary>
  Private Sub ListBox4_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox4.DoubleClick
    Dim line(2) As String
    Dim cntCol As Integer
    If ListBox4.SelectedItem = Nothing Then
    Else
      ListBox2.Items.Add(ListBox4.SelectedItem)
      Dim SplitWord = "<>"
      Dim strLine As String = ListBox4.SelectedItem
      For Each col As String In Split(strLine, SplitWord)
        line(cntCol) = col
        cntCol += 1
      Next
      ''getdat関数を渡す
      getdat(line(0), 0, line(1), ListBox2.Items.Count - 1)
      act_dat(0) = line(0)
      act_dat(1) = line(1)
      add_log("[" + line(1) + "]をタスクに追加")
    End If
  End Sub

  ''' <summary>
  ''' Any answer other than Yes cancels the close.
  ''' </summary>
  Private Sub Form1_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
    Dim answer As Integer = MsgBox("Manny3を終了してもよろしいですか?", MsgBoxStyle.YesNo)
    If answer <> MsgBoxResult.Yes Then
      e.Cancel = True
    End If
  End Sub

  Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
    If CheckBox6.Checked = True Then
      add_log("[設定]-[" + CheckBox6.Text + "]をオンにしました")
    Else
      add_log("[設定]-[" + CheckBox6.Text + "]をオフにしました")
    End If
  End Sub
  ''' <summary>
  ''' FindString matches on a prefix, so any entry starting with the key counts as present; new
  ''' entries follow the "key.dat&lt;&gt;title" task format.
  ''' </summary>
  Private Sub auto_add(ByVal url As String)
    Dim index As Integer = ListBox2.FindString(url)
    If index = -1 Then
      ListBox2.Items.Add(url + ".dat<>自動追加")
    End If
  End Sub
  ''' <summary>
  ''' Thread-list entries containing the typed text are copied to ListBox4; the text is then stored
  ''' in ComboBox3 and search.txt only if it is not already in the list (True converts to -1).
  ''' </summary>
  Private Sub search()
    ListBox4.Items.Clear()
    Dim temp As String = ComboBox3.Text
    Dim i As Integer
    Dim read_dat As String
    Dim intCheck As Integer = -1
    Dim c As String
    If temp = "" Then
      Exit Sub
    End If
    For i = 0 To ListBox1.Items.Count - 1
      read_dat = ListBox1.Items(i)
      intCheck = read_dat.IndexOf(temp)
      If intCheck > -1 Then
        ListBox4.Items.Add(read_dat)
      End If
    Next
    i = 0
    If ComboBox3.Items.Count <= 0 Then
    Else
      While (i < ComboBox3.Items.Count)
        c = ComboBox3.Items.Item(i)
        intCheck = c.Equals(temp)
        If intCheck = -1 Then
          Exit Sub
        End If
        i += 1
      End While
    End If
    ComboBox3.Items.Add(temp)
    Dim sw As New IO.StreamWriter("search.txt", True, System.Text.Encoding.Default)
    sw.Write(temp + vbCrLf)
    sw.Close()
  End Sub
  Private Sub ComboBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox3.KeyDown
    If e.KeyCode = Keys.Enter Then
      search()
    End If
  End Sub

  Private Sub CheckBox7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged
    If CheckBox7.Checked = True Then
      add_log("[設定]-[" + CheckBox7.Text + "]をオンにしました")
    Else
      add_log("[設定]-[" + CheckBox7.Text + "]をオフにしました")
    End If
  End Sub

  ''' <summary>
  ''' Records the first 14 characters of the entry, which for "1234567890.dat&lt;&gt;..." is the key
  ''' plus ".dat"; this is kept only in del_dat and is not written to del_dat.txt.
  ''' </summary>
  Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
    On Error Resume Next
    Dim temp As String = ListBox2.SelectedItem
    ListBox2.Items.Remove(ListBox2.SelectedItem)
    Dim temp2 As String = temp.Substring(0, 14)
    del_dat += temp2 + vbCrLf
    TextBox4.Text = del_dat
    add_log("[" + temp + "]をタスクから削除")
  End Sub

  Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
    Me.Close()
  End Sub

  Private Sub CheckBox8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox8.CheckedChanged
    If CheckBox8.Checked = True Then
      add_log("[設定]-[" + CheckBox8.Text + "]をオンにしました")
    Else
      add_log("[設定]-[" + CheckBox8.Text + "]をオフにしました")
    End If
  End Sub

  Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
    AboutBox1.ShowDialog()
  End Sub

  ''' <summary>
  ''' Writes the interval and then CheckBox1 to CheckBox8 as "True"/"False", one per line, in the
  ''' order Form1_Load reads them back.
  ''' </summary>
  Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
    Dim p As String() = New String() {Timer1.Interval.ToString + vbCrLf, CheckBox1.Checked.ToString + vbCrLf, CheckBox2.Checked.ToString + vbCrLf, CheckBox3.Checked.ToString + vbCrLf, _
    CheckBox4.Checked.ToString + vbCrLf, CheckBox5.Checked.ToString + vbCrLf, CheckBox6.Checked.ToString + vbCrLf, CheckBox7.Checked.ToString + vbCrLf, CheckBox8.Checked.ToString + vbCrLf}
    Dim s2 As String = String.Concat(p)

    Dim sw As New IO.StreamWriter(IO.Directory.GetCurrentDirectory() + "\Manny3.ini", False, System.Text.Encoding.GetEncoding(932))
    sw.Write(s2)
    sw.Close()
    add_log("設定を保存しました")
  End Sub
#End Region
End Class
