''' <summary>
''' The tests run on one thread, where the program's default forms live (My.Forms keeps them per
''' thread), with Form1 shown as the program shows it.
''' </summary>
Friend Module UI
    Private main As Form1

    Sub New()
        Dim shown As Form1 = Nothing
        Dim ready As New Threading.ManualResetEvent(False)
        Dim thread As New Threading.Thread(Sub()
                                               shown = WindowsApplication1.My.MyProject.Forms.Form1
                                               shown.Show()
                                               ready.Set()
                                               Application.Run()
                                           End Sub)
        thread.IsBackground = True
        thread.Start()
        ready.WaitOne()
        main = shown
    End Sub

    ''' <summary>Runs a test's body on the forms' thread, after emptying データ.</summary>
    Sub Run(ByVal body As Action(Of Form1))
        main.Invoke(Sub()
                        DB.Execute("delete from データ ;")
                        body(main)
                    End Sub)
    End Sub

    ''' <summary>Raises a control's event as a user's action would (DoubleClick, Scroll, Tick).</summary>
    Sub Raise(ByVal target As Object, ByVal name As String)
        target.GetType().GetMethod("On" & name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>Double-clicks a grid row.</summary>
    Sub DoubleClickRow(ByVal grid As DataGridView, ByVal row As Integer)
        grid.CurrentCell = grid.Rows(row).Cells(0)
        Raise(grid, "DoubleClick")
    End Sub

    ''' <summary>Answers the next modal dialog that a click opens, as a user would.</summary>
    Sub Answer(ByVal answer As Action(Of Form))
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f.Modal Then
                                           timer.Dispose()
                                           answer(f)
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Makes a folder of silent WAV files, the given number of seconds each, and returns it without a trailing separator.</summary>
    Function Folder(ByVal seconds As Integer, ByVal ParamArray names As String()) As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "jukebox", Guid.NewGuid().ToString())
        For Each name As String In names
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(path & "/" & name))
            Using w As New IO.BinaryWriter(IO.File.Create(path & "/" & name))
                w.Write("RIFF".ToCharArray())
                w.Write(36 + 1000 * seconds)
                w.Write("WAVEfmt ".ToCharArray())
                For Each n As Integer In New Integer() {16, &H10001, 1000, 1000, &H80001}
                    w.Write(n)
                Next
                w.Write("data".ToCharArray())
                w.Write(1000 * seconds)
                w.Write(New Byte(1000 * seconds - 1) {})
            End Using
        Next
        Return path
    End Function

    ''' <summary>The values of a column (or an expression of columns) of データ, in their order.</summary>
    Function Column(ByVal name As String) As List(Of String)
        Dim rs As New ADODB.Recordset
        Dim values As New List(Of String)
        rs.Open("select " & name & " from データ order by 1 ;", DB, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
        Do Until rs.EOF
            values.Add(rs.Fields(0).Value.ToString)
            rs.MoveNext()
        Loop
        Return values
    End Function

    ''' <summary>A value of パラメータ.</summary>
    Function Setting(ByVal name As String) As String
        Dim rs As New ADODB.Recordset
        rs.Open("select 設定内容,設定値 from パラメータ ;", DB, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
        Do Until rs.Fields(0).Value.ToString = name
            rs.MoveNext()
        Loop
        Return rs.Fields(1).Value.ToString
    End Function

    Sub Store(ByVal name As String, ByVal value As String)
        Dim cmd As New ADODB.Command With {.ActiveConnection = DB, .CommandText = "update パラメータ set 設定値 = ? where 設定内容 = ? ;"}
        cmd.Execute(, New Object() {value, name})
    End Sub

    ''' <summary>Picks a folder in the folder dialog that a click opens, then closes the message box after it.</summary>
    Sub ChooseFolder(ByVal path As String)
        Answer(Sub(dialog)
                   Dim owner As Object = dialog.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialog)
                   CType(owner, FolderBrowserDialog).SelectedPath = path
                   Answer(Sub(box) box.DialogResult = DialogResult.OK)
                   dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
               End Sub)
    End Sub
End Module
