''' <summary>
''' Lists every row of データ in ID order in a five-column grid. A double-click plays that row's file
''' through the shared MCI alias and sets Form1's labels, so Form1's next and previous buttons carry
''' on through this grid by row number.
''' </summary>
Public Class Form3
    ''フォーム３　読込
    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rs As New ADODB.Recordset
        Dim i As Integer
        rs.Open("select ファイル名,フォルダ名,項番,曲名,歌手名 from データ order by ID asc ;", DB, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
        Do Until rs.EOF
            DataGridView1.Rows.Add()
            For i = 0 To 4
                ' Fields are copied by position, so the select's column order must match the
                ' grid's column order, and "&h039;" in stored names is shown as an apostrophe.
                DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(i).Value = rs.Fields(i).Value.ToString.Replace("&h039;", "'")
            Next
            rs.MoveNext()
        Loop
    End Sub

    ''データグリッドビュー１　イベント
    Private Sub DataGridView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.DoubleClick
        Dim filename, foldername As String
        Dim i As Integer
        Dim jukebox As String

        ' This is the displayed row, so after a sort it no longer follows ID order: Form3Tests
        ' sorts the grid descending, and row 0 then plays the third file.
        i = DataGridView1.CurrentCell.RowIndex
        filename = DataGridView1.Rows(i).Cells(0).Value
        foldername = DataGridView1.Rows(i).Cells(1).Value
        '音楽再生（Form1 のファイル行のダブルクリックと同じ）
        If Form1.Button2.Enabled = True Then
            jukebox = "stop " & aliasName
            mciSendString(jukebox, Nothing, 0, IntPtr.Zero)
            jukebox = "close " & aliasName
            mciSendString(jukebox, Nothing, 0, IntPtr.Zero)
        End If
        Form1.play_start()
        jukebox = "open " & foldername & filename & " alias " & aliasName
        ' A nonzero result, for example from a deleted file, clears the labels and stops before
        ' any play command, which leaves the stopped state the missing-file test checks.
        If mciSendString(jukebox, Nothing, 0, IntPtr.Zero) <> 0 Then
            Form1.Label2.Text = ""
            Form1.Label3.Text = ""
            Form1.Label4.Text = ""
            Form1.play_stop()
            Exit Sub
        End If
        jukebox = "play " & aliasName
        mciSendString(jukebox, Nothing, 0, IntPtr.Zero)
        Form1.Label2.Text = filename
        ' Form1 の Button3/Button4 は、ここからこのグリッドの行番号で進む
        Form1.Label8.Text = "db"
        Form1.Label9.Text = i
    End Sub
End Class
