''' <summary>
''' Drives the shared Form1 through UI.Run, which empties データ before each body, and checks start-up,
''' adding a folder, bulk registration, browsing, deleting and saving the window position against
''' both the grid and the table. パラメータ is never reset between tests, so a test that depends on a
''' setting first stores or assigns it.
''' </summary>
Public Class Form1Tests
    <Fact>
    Sub StartPlacesTheWindowAndListsTheFolders()
        UI.Run(Sub(main)
                   ' The three files sit in subfolders A and B, so the table gets three rows while
                   ' the start-up grid lists only the two folders.
                   main.getallfiles(Folder(1, "B/01-00000001b【x】.wav", "A/01-00000001a【x】.wav", "A/01-00000002a【x】.mp3") & "\")
                   Store("Jukebox_x", "140")
                   Store("Jukebox_y", "60")
                   ' The same stored position is read by two forms built under opposite 正規化
                   ' values, so only the second one should show Button6.
                   Store("正規化", "false")
                   Dim plain As New Form1
                   plain.Show()
                   Store("正規化", "true")
                   Dim started As New Form1
                   started.Show()
                   Assert.Equal(New Drawing.Point(140, 60), started.Location)
                   ' "3件" counts registered files, not the two folder rows in the grid.
                   Assert.Equal("3件", started.Label7.Text)
                   Assert.Equal(2, started.DataGridView1.RowCount)
                   ' Folder joins its paths with "/" and the test appends "\", so the first
                   ' folder's cell ends with "/A\".
                   Assert.EndsWith("/A\", started.DataGridView1.Rows(0).Cells(0).Value)
                   Assert.True(started.Button6.Visible)
                   Assert.False(plain.Button6.Visible)
                   plain.Hide()
                   started.Hide()
               End Sub)
    End Sub

    <Fact>
    Sub AddingAFolderSplitsNamesBySettingsAndSkipsRegisteredFiles()
        UI.Run(Sub(main)
                   Dim music As String = Folder(1, "001Song(Artist).mp3", "002Other(Band).wav", "003NoBracket.mp3", "readme.txt")
                   ' As a worked example with 3 header digits and "(": "001Song(Artist).mp3" gives
                   ' 項番 "001", 曲名 "Song" and 歌手名 "Artist". A name without the bracket keeps the
                   ' whole name as 曲名 with an empty singer, and readme.txt is not registered.
                   normalization = "true"
                   headerDigits = "3"
                   openBracket = "("
                   ChooseFolder(music)
                   main.Button8.PerformClick()
                   Assert.Equal("3件", main.Label7.Text)
                   Assert.Equal({"001Song(Artist).mp3|001|Song|Artist", "002Other(Band).wav|002|Other|Band", "003NoBracket.mp3|003|NoBracket.mp3|"}, Column("ファイル名 || '|' || 項番 || '|' || 曲名 || '|' || 歌手名"))
                   ' Adding the same folder a second time must leave the count at 3, because files
                   ' that are already registered are skipped.
                   ChooseFolder(music)
                   main.Button8.PerformClick()
                   Assert.Equal("3件", main.Label7.Text)
               End Sub)
    End Sub

    <Fact>
    Sub BulkAddRegistersTheTreeOnce()
        UI.Run(Sub(main)
                   Dim root As String = Folder(1, "01-00000001Song One【Singer A】.wav", "notes.txt", "Sub/01-00000002It's Two【Singer B】.WAV", "Sub/plain.wav") & "\"
                   ' getallfiles returns the number of newly registered files: the walk into Sub
                   ' gives 3, and the repeat gives 0. notes.txt is skipped, while the upper-case
                   ' ".WAV" counts.
                   Assert.Equal(3, main.getallfiles(root))
                   Assert.Equal(0, main.getallfiles(root))
                   ' The apostrophe is stored as "&h039;", and a name without the header pattern
                   ' lands whole in 項番.
                   Assert.Equal({"01-00000001Song One【Singer A】.wav|01-00000001|Song One|Singer A", "01-00000002It&h039;s Two【Singer B】.WAV|01-00000002|It&h039;s Two|Singer B", "plain.wav|plain.wav||"}, Column("ファイル名 || '|' || 項番 || '|' || 曲名 || '|' || 歌手名"))
               End Sub)
    End Sub

    <Fact>
    Sub BrowsingAFolderListsItsFilesAndButton10GoesBack()
        UI.Run(Sub(main)
                   Dim root As String = Folder(1, "01-00000002b【x】.wav", "01-00000001It's a【x】.wav") & "\"
                   main.getallfiles(root)
                   main.datainitial()
                   ' Row 0 is the only folder, and opening it lists its files by name, so 00000001
                   ' comes first even though it was written second.
                   DoubleClickRow(main.DataGridView1, 0)
                   Assert.Equal(2, main.DataGridView1.RowCount)
                   Assert.Equal("01-00000001It's a【x】.wav", main.DataGridView1.Rows(0).Cells(0).Value)
                   Assert.Equal(root, main.DataGridView1.Rows(0).Cells(1).Value)
                   main.Button10.PerformClick()
                   Assert.Equal(1, main.DataGridView1.RowCount)
                   Assert.Equal(root, main.DataGridView1.Rows(0).Cells(0).Value)
               End Sub)
    End Sub

    <Fact>
    Sub DeleteRemovesAFileOrAFolderAfterConfirmation()
        UI.Run(Sub(main)
                   Dim root As String = Folder(1, "A/01-00000001a【x】.wav", "A/01-00000002a【x】.wav", "B/01-00000001b【x】.wav")
                   main.getallfiles(root & "\")
                   main.datainitial()
                   DoubleClickRow(main.DataGridView1, 0)
                   ' Answer is set up before the click, because the confirmation box is modal and
                   ' would block PerformClick; "No" leaves all three rows.
                   Answer(Sub(box) box.DialogResult = DialogResult.No)
                   main.Button9.PerformClick()
                   Assert.Equal("3件", main.Label7.Text)
                   Answer(Sub(box) box.DialogResult = DialogResult.Yes)
                   main.Button9.PerformClick()
                   Assert.Equal("2件", main.Label7.Text)
                   Assert.Equal({"01-00000001b【x】.wav", "01-00000002a【x】.wav"}, Column("ファイル名"))
                   ' After the file delete, the grid shows folders again, so row 1 is folder B.
                   ' Deleting it removes B's rows from the table, but the file stays on disk.
                   main.DataGridView1.CurrentCell = main.DataGridView1.Rows(1).Cells(0)
                   Answer(Sub(box) box.DialogResult = DialogResult.Yes)
                   main.Button9.PerformClick()
                   Assert.Equal({"01-00000002a【x】.wav"}, Column("ファイル名"))
                   Assert.Equal(1, main.DataGridView1.RowCount)
                   Assert.True(IO.File.Exists(root & "/B/01-00000001b【x】.wav"))
               End Sub)
    End Sub

    <Fact>
    Sub ClosingSavesTheWindowPosition()
        UI.Run(Sub(main)
                   ' The child gets 123 and 45 as its position and is given up to a minute to
                   ' exit, after which the saved Jukebox_x and Jukebox_y must hold them.
                   Dim child As Process = Process.Start(New ProcessStartInfo("mono", """" & GetType(Program).Assembly.Location & """ 123 45") With {.UseShellExecute = False})
                   Assert.True(child.WaitForExit(60000))
                   Assert.Equal("123", Setting("Jukebox_x"))
                   Assert.Equal("45", Setting("Jukebox_y"))
               End Sub)
    End Sub
End Class
