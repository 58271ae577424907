''' <summary>
''' Plays MP3 and WAV files listed in the データ table of data.mdb through the Windows MCI string
''' interface, one track at a time under a single alias. Form1_Load restores the window position and
''' the import settings from パラメータ; the import buttons add one row per new file, and datainitial
''' shows the folder list. Each new track first stops and closes the alias, then opens and plays.
''' Label8 holds the track's source ("play", "list" or "db") and Label9 its ID or row index, which
''' Button3 and Button4 read to step. Timer1 updates the times and advances when position reaches
''' length.
''' </summary>
Public Class Form1
    ''ボタン１　イベント
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Starts or resumes playback. Button2 is disabled only outside a playback session, so a
        ' disabled Button2 means nothing is open and a new track is opened. After a pause Button2
        ' stays enabled, so the click resumes the paused device instead.
        Dim jukebox As String
        If Button2.Enabled = False Then
            '音楽実行
            Dim rs As New ADODB.Recordset
            ' Without shuffle the first row in ascending ID order is played, because the recordset
            ' is left on that row.
            rs.Open("select ID,フォルダ名,ファイル名 from データ order by ID asc ;", DB, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
            If rs.EOF = False Then
                Dim folderName, fileName As String
                ' Shuffle picks a random start. With 10 rows and Rnd() returning 0.37, Int(3.7)
                ' gives 3, so the cursor moves forward three times and the fourth row by ID is
                ' played. Rnd() is below 1, so the skip stays between 0 and count-1.
                If CheckBox1.Checked = True Then
                    Dim rs1 As New ADODB.Recordset
                    rs1.Open("select count(*) from データ ;", DB, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                    Dim skip As Integer = rs1.Fields(0).Value              'recordset(0)
                    skip = Int(Rnd() * skip)
                    Dim i As Integer
                    For i = 1 To skip
                        rs.MoveNext()
                    Next
                End If
                ' Records database-order mode and the row's ID so Button3 and Button4 can continue
                ' from it.
                Label8.Text = "play"
                Label9.Text = rs.Fields("ID").Value.ToString
                folderName = rs.Fields("フォルダ名").Value.ToString
                fileName = rs.Fields("ファイル名").Value.ToString
                ' Stored names carry apostrophes as "&h039;" (see the import code), so they are
                ' turned back into apostrophes before the path reaches MCI. The folder name ends
                ' with a backslash, so the two parts join into a full path.
                jukebox = "open " & folderName.Replace("&h039;", "'") & fileName.Replace("&h039;", "'") & " alias " & aliasName
                ' A nonzero return means the open failed, and the handler returns with the buttons
                ' left as they were.
                If mciSendString(jukebox, Nothing, 0, IntPtr.Zero) <> 0 Then
                    Exit Sub
                End If
                jukebox = "play " & aliasName
                mciSendString(jukebox, Nothing, 0, IntPtr.Zero)
                Label2.Text = fileName.Replace("&h039;", "'")
                play_start()
            End If
        Else
            '音楽再開
            jukebox = "resume " & aliasName
            ' Continues the paused device from where pause left it and restores the playing button
            ' state.
            mciSendString(jukebox, Nothing, 0, IntPtr.Zero)
            play_start()
        End If
    End Sub
    ''' <summary>
    ''' Puts the buttons in the playing state: play disabled; stop, previous, next and pause
    ''' enabled; and Timer1 running so the times update.
    ''' </summary>
    Sub play_start()
        Button1.Enabled = False
        Button2.Enabled = True
        Button3.Enabled = True
        Button4.Enabled = True
        Button5.Enabled = True
        Timer1.Enabled = True
    End Sub

    ''ボタン２　イベント
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim jukebox As String
        ' Stop then close releases the alias, so the next open under the same alias can succeed.
        jukebox = "stop " & aliasName
        mciSendString(jukebox, Nothing, 0, IntPtr.Zero)
        jukebox = "close " & aliasName
        mciSendString(jukebox, Nothing, 0, IntPtr.Zero)
        Label2.Text = ""
        Label3.Text = ""
        Label4.Text = ""
        play_stop()
    End Sub
    ''' <summary>
    ''' Resets to the idle state, which Button1_Click detects through Button2.Enabled to choose
    ''' between opening a new track and resuming.
    ''' </summary>
    Sub play_stop()
        Button1.Enabled = True
        Button2.Enabled = False
        Button3.Enabled = False
        Button4.Enabled = False
        Button5.Enabled = False
        Timer1.Enabled = False
    End Sub

    ''ボタン５　イベント
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        '音楽一時停止
        Dim jukebox As String
        jukebox = "pause " & aliasName
        mciSendString(jukebox, Nothing, 0, IntPtr.Zero)
        play_pause()
    End Sub
    ''' <summary>
    ''' Unlike play_stop it leaves Button2 enabled and Timer1 running, which sends the next Button1
    ''' click down the resume branch.
    ''' </summary>
    Sub play_pause()
        Button1.Enabled = True
        Button3.Enabled = False
        Button4.Enabled = False
        Button5.Enabled = False
    End Sub

    ''タイマー１　イベント
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Polls MCI each tick and formats position and length as mm:ss, reading the status text as
        ' milliseconds. For 125000 this gives 125 seconds; minutes Int(125/60) = 2 is padded to
        ' "02" and seconds 125 Mod 60 = 5 is padded to "05", giving "02:05".
        Dim status As System.Text.StringBuilder = New System.Text.StringBuilder()
        Dim minutes, seconds As String
        mciSendString("status " & aliasName & " position", status, 256, IntPtr.Zero)
        seconds = Int(Int(status.ToString) / 1000)
        ' The slider works in whole seconds, the same unit used for Maximum below and for the seek
        ' in TrackBar1_Scroll.
        TrackBar1.Value = seconds
        minutes = Int(seconds / 60)
        ' Only a single digit is padded, so 100 minutes or more shows three digits.
        If Len(minutes) = 1 Then
            minutes = "0" & minutes
        End If
        seconds = CInt(seconds) Mod 60
        If Len(seconds) = 1 Then
            seconds = "0" & seconds
        End If
        Label3.Text = minutes & ":" & seconds
        ' Length is queried on every tick, so the slider range follows whichever track is open.
        mciSendString("status " & aliasName & " length", status, 256, IntPtr.Zero)
        seconds = Int(Int(status.ToString) / 1000)
        TrackBar1.Maximum = seconds
        minutes = Int(seconds / 60)
        If Len(minutes) = 1 Then
            minutes = "0" & minutes
        End If
        seconds = CInt(seconds) Mod 60
        If Len(seconds) = 1 Then
            seconds = "0" & seconds
        End If
        Label4.Text = minutes & ":" & seconds
        ' The end of a track is detected when both formatted times are equal, that is within the
        ' same second. Button4_Click is then called to move to the next track in the current mode.
        If Label3.Text = Label4.Text Then
            Button4_Click(sender, e)
        End If
    End Sub

    ''トラックバー１　イベント
    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        '目的の再生位置を設定します。
        Dim jikan As String
        ' The slider value is in seconds, so it is scaled to milliseconds: a value of 90 sends
        ' "seek <alias> to 90000". The play command is then sent again so playback continues from
        ' the new position.
        jikan = TrackBar1.Value * 1000
        mciSendString("seek " & aliasName & " to " & jikan, Nothing, 0, IntPtr.Zero)
        '取得した再生位置で再生を再開します。
        mciSendString("play " & aliasName, Nothing, 0, IntPtr.Zero)
    End Sub

    '終了時点の位置情報を保存する
    Private Sub Form1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Stores the last window position in パラメータ under Jukebox_x and Jukebox_y, where Form1_Load
        ' reads it back at the next start. End then terminates the whole application.
        Dim x, y As Integer
        x = Me.Location.X
        y = Me.Location.Y
        DB.Execute("update パラメータ set 設定値 = '" & x & "' where 設定内容 = 'Jukebox_x' ;")
        DB.Execute("update パラメータ set 設定値 = '" & y & "' where 設定内容 = 'Jukebox_y' ;")
        End
    End Sub

    ''フォーム１　読込
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim x As New ADODB.Recordset               'recordset
        Dim y As New ADODB.Recordset
        Dim z As New ADODB.Recordset
        Dim w As New ADODB.Recordset
        Dim w1 As New ADODB.Recordset
        Dim w2 As New ADODB.Recordset
        'データベーオープン
        Dim exeFolder As String
        ' data.mdb is expected in the same folder as the executable.
        exeFolder = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) & "\"
        DB.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & exeFolder & "data.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        ' Each setting is one パラメータ row keyed by 設定内容, with its value in 設定値. These reads assume
        ' the rows exist, since an empty recordset has no current row to read.
        x.Open("select * from パラメータ where 設定内容 = 'Jukebox_x' ;", DB, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
        y.Open("select * from パラメータ where 設定内容 = 'Jukebox_y' ;", DB, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
        ' Restores the position saved by Form1_Disposed. The text values become integers through
        ' VB's implicit conversion.
        SetDesktopLocation(x.Fields("設定値").Value.ToString, y.Fields("設定値").Value.ToString)
        z.Open("select * from パラメータ where 設定内容 = '正規化' ;", DB, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
        ' normalization is compared with the literal strings "true" and "false". The value "false"
        ' hides Button6, which opens Form3.
        normalization = z.Fields("設定値").Value.ToString
        If normalization = "false" Then
            Button6.Visible = False
        End If
        ' headerDigits and openBracket control how Button8_Click splits a file name into item
        ' number, title and singer.
        w.Open("select * from パラメータ where 設定内容 = 'ヘッダ桁数' ;", DB, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
        headerDigits = w.Fields("設定値").Value.ToString
        w1.Open("select * from パラメータ where 設定内容 = 'カッコ前' ;", DB, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
        openBracket = w1.Fields("設定値").Value.ToString
        w2.Open("select * from パラメータ where 設定内容 = 'カッコ後' ;", DB, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
        closeBracket = w2.Fields("設定値").Value.ToString
        datainitial()

    End Sub

    ''' <summary>
    ''' Rebuilds the grid as a folder view: one row per distinct フォルダ名 in column 0, with column 1
    ''' left empty. The double-click and delete handlers use column 0 to tell folder rows from file
    ''' rows. Label7 shows the total row count with separators, so 1234 rows display as "1,234件".
    ''' </summary>
    Sub datainitial()
        Dim rs1, rs2 As New ADODB.Recordset
        Dim i As Integer
        DataGridView1.Rows.Clear()
        rs1.Open("select フォルダ名 from データ group by フォルダ名 order by フォルダ名 asc ;", DB, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
        If rs1.EOF = False Then
            Do
                DataGridView1.Rows.Add()
                DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(0).Value = rs1.Fields("フォルダ名").Value.ToString
                rs1.MoveNext()
                If rs1.EOF = True Then
                    Exit Do
                End If
            Loop
        End If
        rs1.Close()
        rs2.Open("select count(*) from データ ;", DB, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
        i = rs2.Fields(0).Value
        rs2.Close()
        Label7.Text = Format(i, "#,##0") & "件"
    End Sub

    'SQL の文字列リテラル用に引用符をエスケープする
    Private Function SqlQuote(ByVal value As String) As String
        ' Doubles each apostrophe so a value can sit inside a single-quoted SQL literal; "Bob's"
        ' becomes "Bob''s".
        Return Replace(value, "'", "''")
    End Function

    ''ボタン８　イベント
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Imports the MP3 and WAV files of one chosen folder, without its subfolders. Only files
        ' whose folder and stored name are not yet in データ are added, and the handler reports how
        ' many rows were added.
        Dim rs As New ADODB.Recordset
        Dim i As Integer
        Dim result As DialogResult
        Dim foldername As String
        Dim itemNumber, title, singer As String
        Dim filename As String()
        Dim f As String
        Dim h As Integer

        Dim dlg As New FolderBrowserDialog
        dlg.Description = "追加読込する音楽ファイルのあるフォルダを指定してください。"
        dlg.RootFolder = Environment.SpecialFolder.Desktop
        dlg.SelectedPath = "C:\"
        dlg.ShowNewFolderButton = False
        result = dlg.ShowDialog(Me)
        If result = Windows.Forms.DialogResult.OK Then
            foldername = dlg.SelectedPath
            ' Stored folder names end with a backslash, so folder and file name can be joined
            ' directly into a path at playback.
            If foldername.Substring(foldername.Length - 1, 1) <> "\" Then
                foldername = foldername & "\"
            End If
            filename = IO.Directory.GetFiles(foldername, "*")
            i = 0
            For Each f In filename
                ' The Like patterns list both the lowercase and the uppercase form of each
                ' extension.
                If f Like "*.mp3" Or f Like "*.MP3" Or f Like "*.wav" Or f Like "*.WAV" Then
                    f = IO.Path.GetFileName(f)
                    ' Apostrophes in file names are stored as "&h039;". The playback code reverses
                    ' this, and Button9_Click reapplies it before deleting.
                    f = f.Replace("'", "&h039;")
                    rs.Open("select * from データ where フォルダ名 = '" & SqlQuote(foldername) & "' and ファイル名 = '" & SqlQuote(f) & "' ;", DB, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                    ' An existing row means the file was imported before, so it is skipped and not
                    ' counted.
                    If rs.EOF = True Then
                        If normalization = "true" Then
                            ' With normalization off, all three fields are stored empty. With it
                            ' on, a positive header length is needed to split the name.
                            If CInt(headerDigits) > 0 Then
                                ' The item number is the first headerDigits characters; Mid
                                ' returns fewer if the name is shorter.
                                itemNumber = Mid(f, 1, headerDigits)
                                If openBracket <> "" Then
                                    h = 1
                                    Do
                                        ' h ends on the first openBracket character or, when there is
                                        ' none, one past the last character.
                                        If Mid(f, h, 1) = openBracket Then
                                            Exit Do
                                        End If
                                        h = h + 1
                                        If Mid(f, h, 1) = "" Then
                                            Exit Do
                                        End If
                                    Loop
                                    title = Mid(f, CInt(headerDigits) + 1, Math.Max(0, h - CInt(headerDigits) - 1))
                                    ' Splits the name into header, title and singer. With headerDigits =
                                    ' 3, openBracket = "(" and f = "001Song(Artist).mp3" (19
                                    ' characters), h = 8, so itemNumber = "001", title = Mid(f, 4, 4) =
                                    ' "Song" and singer = Mid(f, 9, 19 - 8 - 1 - 4) = "Artist". The
                                    ' 4 drops the extension and Len(openBracket) drops the closing
                                    ' bracket.
                                    singer = Mid(f, h + 1, Math.Max(0, Len(f) - h - Len(openBracket) - 4))
                                Else
                                    ' Without an opening-bracket setting there is no split point,
                                    ' so all three fields are stored empty.
                                    itemNumber = ""
                                    title = ""
                                    singer = ""
                                End If
                            End If
                        Else
                            itemNumber = ""
                            title = ""
                            singer = ""
                        End If
                        ' Every value goes through SqlQuote, and フラグ starts empty.
                        DB.Execute("insert into データ (フォルダ名,ファイル名,項番,曲名,歌手名,フラグ) values('" & SqlQuote(foldername) & "','" & SqlQuote(f) & "','" & SqlQuote(itemNumber) & "','" & SqlQuote(title) & "','" & SqlQuote(singer) & "','') ;")
                        i = i + 1
                    End If
                    rs.Close()
                End If
            Next
            ' i counts only inserted rows. The grid is then reset to the folder view.
            MsgBox(i & "件 追加しました。", MsgBoxStyle.ApplicationModal, "メッセージ")
            datainitial()
        End If
    End Sub

    ''データグリッドビュー１　イベント
    Private Sub DataGridView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.DoubleClick
        ' Double-clicking a file row plays it in list mode, and double-clicking a folder row
        ' replaces the grid with that folder's files. A row counts as a file when column 0 ends in
        ' one of the listed extensions.
        Dim filename, foldername As String
        Dim rs1 As New ADODB.Recordset
        Dim i As Integer
        Dim param As String
        Dim jukebox As String

        i = DataGridView1.CurrentCell.RowIndex
        filename = DataGridView1.Rows(i).Cells(0).Value
        foldername = DataGridView1.Rows(i).Cells(1).Value

        If filename Like "*.mp3" Or filename Like "*.MP3" Or filename Like "*.wav" Or filename Like "*.WAV" Then
            '音楽再生
            If Button2.Enabled = True Then
                jukebox = "stop " & aliasName
                mciSendString(jukebox, Nothing, 0, IntPtr.Zero)
                jukebox = "close " & aliasName
                mciSendString(jukebox, Nothing, 0, IntPtr.Zero)
            End If
            ' The buttons switch to playing first, and a failed open resets them and clears the
            ' labels.
            play_start()
            ' Grid cells already hold the apostrophe form, so no marker conversion is needed here.
            param = "open " & foldername & filename & " alias " & aliasName
            If mciSendString(param, Nothing, 0, IntPtr.Zero) <> 0 Then
                Label2.Text = ""
                Label3.Text = ""
                Label4.Text = ""
                play_stop()
                Exit Sub
            End If
            jukebox = "play " & aliasName
            mciSendString(jukebox, Nothing, 0, IntPtr.Zero)
            Label2.Text = filename
            ' List mode stores the grid row index in Label9, which Button3 and Button4 step by
            ' one.
            Label8.Text = "list"
            Label9.Text = i
        Else
            DataGridView1.Rows.Clear()
            ' The folder name comes from column 0 of the folder row. That folder's files are
            ' listed by name, with apostrophes restored in both columns.
            rs1.Open("select ファイル名,フォルダ名 from データ where フォルダ名 = '" & SqlQuote(filename) & "' order by ファイル名 asc ;", DB, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
            If rs1.EOF = False Then
                Do
                    DataGridView1.Rows.Add()
                    filename = rs1.Fields("ファイル名").Value.ToString
                    foldername = rs1.Fields("フォルダ名").Value.ToString
                    DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(0).Value = filename.Replace("&h039;", "'")
                    DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(1).Value = foldername.Replace("&h039;", "'")
                    rs1.MoveNext()
                    If rs1.EOF = True Then
                        Exit Do
                    End If
                Loop
            End If
        End If
    End Sub

    ''ボタン10　イベント
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        datainitial()
    End Sub

    ''ボタン４　イベント
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Plays the next track according to Label8's mode. Shuffle (CheckBox1) takes precedence
        ' over repeat (CheckBox2), and running past the end stops playback and clears the labels.
        Dim i, j As Integer
        Dim mypoint, filename, foldername, param As String
        Dim jukebox As String
        Dim rs, rs1 As ADODB.Recordset
        Dim k As String
        k = Label8.Text
        ' Database mode moves by ID rather than by position. With Label9 = "42" the query is
        ' "where ID > 42 order by ID asc", whose first row is the next existing ID even when IDs
        ' have gaps. Repeat uses "= 42" to replay the same row.
        If k = "play" Then
            jukebox = "stop " & aliasName
            mciSendString(jukebox, Nothing, 0, IntPtr.Zero)
            jukebox = "close " & aliasName
            mciSendString(jukebox, Nothing, 0, IntPtr.Zero)
            rs = New ADODB.Recordset
            ' Shuffle reads rows in whatever order the unordered query returns them and skips a
            ' random 0 to count-1 rows, as in Button1_Click.
            If CheckBox1.Checked = True Then
                rs.Open("select ID,フォルダ名,ファイル名 from データ ;", DB, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                rs1 = New ADODB.Recordset
                rs1.Open("select count(*) from データ ;", DB, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                j = rs1.Fields(0).Value              'recordset(0)
                j = Int(Rnd() * j)
                For i = 1 To j
                    rs.MoveNext()
                Next
            Else         'チェックオフ時
                If CheckBox2.Checked = True Then       '繰返しチェック時
                    mypoint = " = "
                Else
                    mypoint = " > "
                End If
                rs.Open("select ID,フォルダ名,ファイル名 from データ where ID" & mypoint & Label9.Text & " order by ID asc ;", DB, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
            End If
            ' EOF means there is no later ID, so playback stops.
            If rs.EOF = False Then
                Label8.Text = "play"
                Label9.Text = rs.Fields("ID").Value.ToString
                foldername = rs.Fields("フォルダ名").Value.ToString
                filename = rs.Fields("ファイル名").Value.ToString
                param = "open " & foldername.Replace("&h039;", "'") & filename.Replace("&h039;", "'") & " alias " & aliasName
                If mciSendString(param, Nothing, 0, IntPtr.Zero) <> 0 Then
                    Label2.Text = ""
                    Label3.Text = ""
                    Label4.Text = ""
                    Call play_stop()
                    Exit Sub
                End If
                param = "play " & aliasName
                mciSendString(param, Nothing, 0, IntPtr.Zero)
                Label2.Text = filename.Replace("&h039;", "'")
            Else
                Label2.Text = ""
                Label3.Text = ""
                Label4.Text = ""
                Call play_stop()
            End If

        ElseIf k = "list" Then
            jukebox = "stop " & aliasName
            mciSendString(jukebox, Nothing, 0, IntPtr.Zero)
            jukebox = "close " & aliasName
            mciSendString(jukebox, Nothing, 0, IntPtr.Zero)

            ' List mode indexes DataGridView1 rows. Next is the row after Label9, and shuffle
            ' picks a row from 0 to RowCount-1.
            If CheckBox1.Checked = True Then
                i = DataGridView1.RowCount
                j = Int(Rnd() * i)
            ElseIf CheckBox2.Checked = True Then
                j = Label9.Text
            Else
                j = CInt(Label9.Text) + 1
            End If
            ' With 5 rows and Label9 = "4", j = 5 and 4 >= 5 fails, so playback ends.
            If DataGridView1.Rows.Count - 1 >= j Then
                filename = DataGridView1.Rows(j).Cells(0).Value
                foldername = DataGridView1.Rows(j).Cells(1).Value
                param = "open " & foldername & filename & " alias " & aliasName
                If mciSendString(param, Nothing, 0, IntPtr.Zero) <> 0 Then
                    Label2.Text = ""
                    Label3.Text = ""
                    Label4.Text = ""
                    play_stop()
                    Exit Sub
                End If
                jukebox = "play " & aliasName
                mciSendString(jukebox, Nothing, 0, IntPtr.Zero)
                Label2.Text = filename
                Label8.Text = "list"
                Label9.Text = j
            Else
                Label2.Text = ""
                Label3.Text = ""
                Label4.Text = ""
                play_stop()
            End If

        ElseIf k = "db" Then
            jukebox = "stop " & aliasName
            mciSendString(jukebox, Nothing, 0, IntPtr.Zero)
            jukebox = "close " & aliasName
            mciSendString(jukebox, Nothing, 0, IntPtr.Zero)

            ' db mode steps through Form3's grid the same way, reading its columns 0 and 1 as file
            ' name and folder name.
            If CheckBox1.Checked = True Then
                i = Form3.DataGridView1.RowCount
                j = Int(Rnd() * i)
            ElseIf CheckBox2.Checked = True Then
                j = Label9.Text
            Else
                j = CInt(Label9.Text) + 1
            End If
            If Form3.DataGridView1.Rows.Count - 1 >= j Then
                filename = Form3.DataGridView1.Rows(j).Cells(0).Value
                foldername = Form3.DataGridView1.Rows(j).Cells(1).Value
                param = "open " & foldername & filename & " alias " & aliasName
                If mciSendString(param, Nothing, 0, IntPtr.Zero) <> 0 Then
                    Label2.Text = ""
                    Label3.Text = ""
                    Label4.Text = ""
                    play_stop()
                    Exit Sub
                End If
                jukebox = "play " & aliasName
                mciSendString(jukebox, Nothing, 0, IntPtr.Zero)
                Label2.Text = filename
                Label8.Text = "db"
                Label9.Text = j
            Else
                Label2.Text = ""
                Label3.Text = ""
                Label4.Text = ""
                play_stop()
            End If
        End If
    End Sub

    ''ボタン３　イベント
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Mirror of Button4_Click that steps to the previous track in each mode.
        Dim i, j As Integer
        Dim mypoint, filename, foldername, param As String
        Dim jukebox As String
        Dim rs, rs1 As ADODB.Recordset
        Dim k As String
        k = Label8.Text
        If k = "play" Then
            jukebox = "stop " & aliasName
            mciSendString(jukebox, Nothing, 0, IntPtr.Zero)
            jukebox = "close " & aliasName
            mciSendString(jukebox, Nothing, 0, IntPtr.Zero)
            rs = New ADODB.Recordset

            If CheckBox1.Checked = True Then
                rs.Open("select ID,フォルダ名,ファイル名 from データ ;", DB, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                rs1 = New ADODB.Recordset
                rs1.Open("select count(*) from データ ;", DB, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                j = rs1.Fields(0).Value              'recordset(0)
                j = Int(Rnd() * j)
                For i = 1 To j
                    rs.MoveNext()
                Next
            Else         'チェックオフ
                ' Database mode uses ID below the current one in descending order, so the first
                ' row is the nearest lower ID. With Label9 = "42" and IDs 40 and 41 present, 41 is
                ' played.
                If CheckBox2.Checked = True Then        '繰返しチェック時
                    mypoint = " = "
                Else
                    mypoint = " < "
                End If
                rs.Open("select ID,フォルダ名,ファイル名 from データ where ID" & mypoint & Label9.Text & " order by ID desc ;", DB, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
            End If
            If rs.EOF = False Then
                Label8.Text = "play"
                Label9.Text = rs.Fields("ID").Value.ToString
                foldername = rs.Fields("フォルダ名").Value.ToString
                filename = rs.Fields("ファイル名").Value.ToString
                param = "open " & foldername.Replace("&h039;", "'") & filename.Replace("&h039;", "'") & " alias " & aliasName
                If mciSendString(param, Nothing, 0, IntPtr.Zero) <> 0 Then
                    Label2.Text = ""
                    Label3.Text = ""
                    Label4.Text = ""
                    Call play_stop()
                    Exit Sub
                End If
                param = "play " & aliasName
                mciSendString(param, Nothing, 0, IntPtr.Zero)
                Label2.Text = filename.Replace("&h039;", "'")
            Else
                Label2.Text = ""
                Label3.Text = ""
                Label4.Text = ""
                Call play_stop()
            End If

        ElseIf k = "list" Then
            jukebox = "stop " & aliasName
            mciSendString(jukebox, Nothing, 0, IntPtr.Zero)
            jukebox = "close " & aliasName
            mciSendString(jukebox, Nothing, 0, IntPtr.Zero)
            If CheckBox1.Checked = True Then
                i = DataGridView1.RowCount
                j = Int(Rnd() * i)
            ElseIf CheckBox2.Checked = True Then
                j = Label9.Text
            Else
                j = CInt(Label9.Text) - 1
            End If
            ' j >= 0 is checked because stepping back from row 0 gives -1, so with Label9 = "0"
            ' playback stops.
            If j >= 0 And DataGridView1.Rows.Count - 1 >= j Then
                filename = DataGridView1.Rows(j).Cells(0).Value
                foldername = DataGridView1.Rows(j).Cells(1).Value
                param = "open " & foldername & filename & " alias " & aliasName
                If mciSendString(param, Nothing, 0, IntPtr.Zero) <> 0 Then
                    Label2.Text = ""
                    Label3.Text = ""
                    Label4.Text = ""
                    play_stop()
                    Exit Sub
                End If
                jukebox = "play " & aliasName
                mciSendString(jukebox, Nothing, 0, IntPtr.Zero)
                Label2.Text = filename
                Label8.Text = "list"
                Label9.Text = j
            Else
                Label2.Text = ""
                Label3.Text = ""
                Label4.Text = ""
                play_stop()
            End If

        ElseIf k = "db" Then
            jukebox = "stop " & aliasName
            mciSendString(jukebox, Nothing, 0, IntPtr.Zero)
            jukebox = "close " & aliasName
            mciSendString(jukebox, Nothing, 0, IntPtr.Zero)

            If CheckBox1.Checked = True Then
                i = Form3.DataGridView1.RowCount
                j = Int(Rnd() * i)
            ElseIf CheckBox2.Checked = True Then
                j = Label9.Text
            Else
                j = CInt(Label9.Text) - 1
            End If
            If j >= 0 And Form3.DataGridView1.Rows.Count - 1 >= j Then
                filename = Form3.DataGridView1.Rows(j).Cells(0).Value
                foldername = Form3.DataGridView1.Rows(j).Cells(1).Value
                param = "open " & foldername & filename & " alias " & aliasName
                If mciSendString(param, Nothing, 0, IntPtr.Zero) <> 0 Then
                    Label2.Text = ""
                    Label3.Text = ""
                    Label4.Text = ""
                    play_stop()
                    Exit Sub
                End If
                jukebox = "play " & aliasName
                mciSendString(jukebox, Nothing, 0, IntPtr.Zero)
                Label2.Text = filename
                Label8.Text = "db"
                Label9.Text = j
            Else
                Label2.Text = ""
                Label3.Text = ""
                Label4.Text = ""
                play_stop()
            End If
        End If
    End Sub

    ''ボタン９　イベント
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Deletes entries from データ after confirmation: a file row removes one entry and a folder
        ' row removes every entry of that folder. The code removes database rows only and issues
        ' no file system calls. The grid then returns to the folder view.
        Dim i, j As Integer
        Dim filename, foldername As String
        i = DataGridView1.CurrentCell.RowIndex
        filename = DataGridView1.Rows(i).Cells(0).Value
        foldername = DataGridView1.Rows(i).Cells(1).Value
        If filename Like "*.mp3" Or filename Like "*.MP3" Or filename Like "*.wav" Or filename Like "*.WAV" Then
            j = MsgBox("ファイル『" & filename & "』を削除します。よろしいですか。", MsgBoxStyle.YesNo, "メッセージ")
            If j = MsgBoxResult.Yes Then
                ' The grid shows apostrophes, so they are turned back into "&h039;" to match the
                ' stored name before quoting.
                DB.Execute("delete from データ where フォルダ名 = '" & SqlQuote(foldername) & "' and ファイル名 = '" & SqlQuote(Replace(filename, "'", "&h039;")) & "' ;")
                datainitial()
            End If
        Else
            j = MsgBox("フォルダ『" & filename & "』を削除します。よろしいですか。", MsgBoxStyle.YesNo, "メッセージ")
            If j = MsgBoxResult.Yes Then
                DB.Execute("delete from データ where フォルダ名 = '" & SqlQuote(filename) & "' ;")
                datainitial()
            End If
        End If
    End Sub

    ''ボタン７　イベント
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Imports recursively from a chosen root folder through getallfiles and shows the total
        ' number of rows added.
        Dim result As DialogResult
        Dim rootfolder As String
        Dim i As Integer

        Dim dlg As New FolderBrowserDialog
        dlg.Description = "追加読込する音楽ファイルのあるルートフォルダを指定してください。"
        dlg.RootFolder = Environment.SpecialFolder.Desktop
        dlg.SelectedPath = "C:\"
        dlg.ShowNewFolderButton = False
        result = dlg.ShowDialog(Me)
        If result = Windows.Forms.DialogResult.OK Then
            rootfolder = dlg.SelectedPath
            If rootfolder.Substring(rootfolder.Length - 1, 1) <> "\" Then
                rootfolder = rootfolder & "\"
            End If
            i = getallfiles(rootfolder)
            MsgBox(i & "件 追加しました。", MsgBoxStyle.ApplicationModal, "メッセージ")
            datainitial()
        End If
    End Sub

    ''' <summary>
    ''' Imports new MP3 and WAV files from fd, then from each subfolder depth first, and returns the
    ''' number of rows inserted across the whole tree. fd must end with a backslash, since it is
    ''' stored as フォルダ名 and joined with file names at playback. Unlike Button8_Click, the name split
    ''' uses a fixed 11-character header and "【", ignoring the normalization settings.
    ''' </summary>
    Function getallfiles(ByVal fd As String) As Integer
        Dim i As Integer
        Dim s As String
        Dim folders, filelist As String()
        Dim filename As String
        Dim rs1 As New ADODB.Recordset
        Dim itemNumber, title, singer As String
        Dim m, n As Integer

        ' A folder that cannot be read, such as a protected system folder, is skipped.
        Try
            filelist = IO.Directory.GetFiles(fd)
        Catch ex As UnauthorizedAccessException
            Return 0
        End Try
        i = 0
        For Each filename In filelist
            If filename Like "*.mp3" Or filename Like "*.MP3" Or filename Like "*.wav" Or filename Like "*.WAV" Then
                filename = IO.Path.GetFileName(filename)
                filename = filename.Replace("'", "&h039;")
                rs1.Open("select * from データ where フォルダ名 = '" & SqlQuote(fd) & "' and ファイル名 = '" & SqlQuote(filename) & "' ;", DB, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                If rs1.EOF = True Then
                    ' The item number is always the first 11 characters, whatever headerDigits
                    ' holds.
                    itemNumber = Mid(filename, 1, 11)
                    m = 1
                    Do
                        If Mid(filename, m, 1) = "【" Then
                            Exit Do
                        End If
                        m = m + 1
                        If Mid(filename, m, 1) = "" Then
                            Exit Do
                        End If
                    Loop
                    title = Mid(filename, 12, Math.Max(0, m - 12))
                    ' Fixed layout: an 11-character header, the title up to "【", and the singer.
                    ' For "01234567890Title【Singer】.mp3" (28 characters), m = 17, so title = Mid(12,
                    ' 5) = "Title" and singer = Mid(18, 28 - 17 - 5) = "Singer"; the 5 drops "】" and
                    ' ".mp3".
                    singer = Mid(filename, m + 1, Math.Max(0, Len(filename) - m - 5))
                    DB.Execute("insert into データ (フォルダ名,ファイル名,項番,曲名,歌手名,フラグ) values('" & SqlQuote(fd) & "','" & SqlQuote(filename) & "','" & SqlQuote(itemNumber) & "','" & SqlQuote(title) & "','" & SqlQuote(singer) & "','') ;")
                    i = i + 1
                End If
                rs1.Close()
            End If
        Next
        ' Subfolders get a trailing backslash before recursion so they are stored in the same form
        ' as fd.
        folders = IO.Directory.GetDirectories(fd)
        For Each s In folders
            If s.Substring(s.Length - 1, 1) <> "\" Then
                s = s & "\"
            End If
            n = getallfiles(s)
            i = i + n
        Next
        getallfiles = i
    End Function

    ''ボタン１１　イベント
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' Show opens Form2 modeless, so this window stays usable.
        Form2.Show()
    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        ' Opens Form3, whose DataGridView1 supplies the tracks that Button3 and Button4 play in
        ' "db" mode.
        Form3.Show()
    End Sub

End Class
