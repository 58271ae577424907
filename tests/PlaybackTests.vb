''' <summary>
''' Plays generated silent WAV tracks through Form1 and checks its buttons, labels and timer. Label8
''' holds the mode ("list", "play" or "db"), and Label9 holds the position: a grid row in list mode
''' or an ID in play mode. Timer ticks and scrolls are raised by hand, with sleeps letting real
''' playback time pass. Most tests end with Button2, so the shared alias is closed for the next one.
''' </summary>
Public Class PlaybackTests
    ''' <summary>Registers three tracks of the given length in one folder and lists its files.</summary>
    Private Shared Sub ThreeTracks(ByVal main As Form1, ByVal seconds As Integer)
        main.getallfiles(Folder(seconds, "01-00000001one【x】.wav", "01-00000002two【x】.wav", "01-00000003three【x】.wav") & "\")
        main.datainitial()
        ' Opening the only folder makes the grid list the three files. Both checkboxes are cleared
        ' because the shared Form1 keeps their state from earlier tests.
        DoubleClickRow(main.DataGridView1, 0)
        main.CheckBox1.Checked = False
        main.CheckBox2.Checked = False
    End Sub

    <Fact>
    Sub DoubleClickOnAFilePlaysItInListMode()
        UI.Run(Sub(main)
                   ThreeTracks(main, 2)
                   DoubleClickRow(main.DataGridView1, 1)
                   Assert.Equal("01-00000002two【x】.wav", main.Label2.Text)
                   Assert.Equal("list", main.Label8.Text)
                   ' In list mode, Label9 holds the grid row, and while a track plays Button1 is
                   ' disabled and Button2 enabled.
                   Assert.Equal("1", main.Label9.Text)
                   Assert.True(main.Button2.Enabled)
                   Assert.False(main.Button1.Enabled)
                   main.Button2.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Sub Button1PlaysTheLowestIdAndButton2Stops()
        UI.Run(Sub(main)
                   ThreeTracks(main, 2)
                   main.Button1.PerformClick()
                   Assert.Equal("01-00000001one【x】.wav", main.Label2.Text)
                   Assert.Equal("play", main.Label8.Text)
                   ' Column sorts the IDs ascending, so element 0 is the lowest ID, the one
                   ' Button1 starts from when stopped.
                   Assert.Equal(Column("ID")(0), main.Label9.Text)
                   Assert.True(main.Timer1.Enabled)
                   main.Button2.PerformClick()
                   Assert.Equal("", main.Label2.Text)
                   Assert.True(main.Button1.Enabled)
                   Assert.False(main.Button2.Enabled)
                   Assert.False(main.Timer1.Enabled)
               End Sub)
    End Sub

    <Fact>
    Sub PauseHoldsThePositionAndButton1Resumes()
        UI.Run(Sub(main)
                   ThreeTracks(main, 3)
                   main.Button1.PerformClick()
                   main.Button5.PerformClick()
                   Assert.True(main.Button1.Enabled)
                   Assert.False(main.Button4.Enabled)
                   ' Sleeping while paused must leave the position at 00:00, and after resuming
                   ' for 1.2 seconds it reads 00:01 on the same file.
                   Threading.Thread.Sleep(1200)
                   Raise(main.Timer1, "Tick")
                   Assert.Equal("00:00", main.Label3.Text)
                   main.Button1.PerformClick()
                   Threading.Thread.Sleep(1200)
                   Raise(main.Timer1, "Tick")
                   Assert.Equal("00:01", main.Label3.Text)
                   Assert.Equal("01-00000001one【x】.wav", main.Label2.Text)
                   main.Button2.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Sub NextAndPreviousWalkIdsAndStopPastTheEnd()
        UI.Run(Sub(main)
                   ThreeTracks(main, 2)
                   Dim ids As List(Of String) = Column("ID")
                   main.Button1.PerformClick()
                   main.Button4.PerformClick()
                   Assert.Equal(ids(1), main.Label9.Text)
                   Assert.Equal("01-00000002two【x】.wav", main.Label2.Text)
                   main.Button3.PerformClick()
                   Assert.Equal(ids(0), main.Label9.Text)
                   main.CheckBox2.Checked = True
                   ' With CheckBox2 checked, Button4 stays on the current ID. Unchecked, Button3
                   ' from the first ID has nowhere to go and stops: the title is cleared, Button1
                   ' is enabled and the timer is off.
                   main.Button4.PerformClick()
                   Assert.Equal(ids(0), main.Label9.Text)
                   main.CheckBox2.Checked = False
                   main.Button3.PerformClick()
                   Assert.Equal("", main.Label2.Text)
                   Assert.True(main.Button1.Enabled)
                   Assert.False(main.Timer1.Enabled)
               End Sub)
    End Sub

    <Fact>
    Sub NextAndPreviousWalkListRowsAndStopPastTheEnd()
        UI.Run(Sub(main)
                   ThreeTracks(main, 2)
                   DoubleClickRow(main.DataGridView1, 1)
                   ' Starting from row 1, next goes to row 2, two previous steps reach row 0, and
                   ' one more stops playback.
                   main.Button4.PerformClick()
                   Assert.Equal("2", main.Label9.Text)
                   Assert.Equal(main.DataGridView1.Rows(2).Cells(0).Value, main.Label2.Text)
                   main.Button3.PerformClick()
                   main.Button3.PerformClick()
                   Assert.Equal("0", main.Label9.Text)
                   main.Button3.PerformClick()
                   Assert.Equal("", main.Label2.Text)
                   Assert.False(main.Button2.Enabled)
               End Sub)
    End Sub

    <Fact>
    Sub ShufflePlaysARegisteredTrack()
        UI.Run(Sub(main)
                   ThreeTracks(main, 2)
                   main.CheckBox1.Checked = True
                   main.Button1.PerformClick()
                   main.Button4.PerformClick()
                   ' The choice is random, so the test only checks that some registered ID was
                   ' picked and that the mode stays "play".
                   Assert.Contains(main.Label9.Text, Column("ID"))
                   Assert.Equal("play", main.Label8.Text)
                   main.CheckBox1.Checked = False
                   main.Button2.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Sub TimerShowsTheTimesAndGoesOnAtTheEnd()
        UI.Run(Sub(main)
                   ThreeTracks(main, 1)
                   main.Button1.PerformClick()
                   Raise(main.Timer1, "Tick")
                   Assert.Equal("00:00", main.Label3.Text)
                   Assert.Equal("00:01", main.Label4.Text)
                   ' With a 1-second track, the trackbar maximum is 1 and the length reads 00:01.
                   ' A tick after 1.1 seconds finds the end and moves on to the next ID's file.
                   Assert.Equal(1, main.TrackBar1.Maximum)
                   Threading.Thread.Sleep(1100)
                   Raise(main.Timer1, "Tick")
                   Assert.Equal("01-00000002two【x】.wav", main.Label2.Text)
                   main.Button2.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Sub ScrollSeeksAndPlaysOn()
        UI.Run(Sub(main)
                   ThreeTracks(main, 130)
                   main.Button1.PerformClick()
                   Raise(main.Timer1, "Tick")
                   ' A 130-second track reads as 02:10. Seeking to 125 and playing about a second
                   ' gives 02:06.
                   Assert.Equal("02:10", main.Label4.Text)
                   main.TrackBar1.Value = 125
                   Raise(main.TrackBar1, "Scroll")
                   Threading.Thread.Sleep(1100)
                   Raise(main.Timer1, "Tick")
                   Assert.Equal("02:06", main.Label3.Text)
                   main.Button2.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Sub AMissingFileLeavesPlaybackStopped()
        UI.Run(Sub(main)
                   Dim stopped As Action = Sub()
                                               Assert.True(main.Button1.Enabled)
                                               Assert.False(main.Button2.Enabled)
                                               Assert.False(main.Timer1.Enabled)
                                           End Sub
                   ThreeTracks(main, 2)
                   Dim music As String = main.DataGridView1.Rows(0).Cells(1).Value
                   main.Button1.PerformClick()
                   main.Button4.PerformClick()
                   main.Button4.PerformClick()
                   ' The third track is playing when the second file is deleted, so Button3 steps
                   ' onto the missing file and must leave playback stopped.
                   IO.File.Delete(music & "01-00000002two【x】.wav")
                   main.Button3.PerformClick()
                   stopped()
                   main.Button1.PerformClick()
                   ' Next from the first ID, a list-mode double-click on row 1, and a db-list
                   ' double-click on row 1 all reach the missing second file.
                   main.Button4.PerformClick()
                   stopped()
                   DoubleClickRow(main.DataGridView1, 1)
                   stopped()
                   main.Button6.PerformClick()
                   DoubleClickRow(WindowsApplication1.My.MyProject.Forms.Form3.DataGridView1, 1)
                   stopped()
                   WindowsApplication1.My.MyProject.Forms.Form3.Close()
                   IO.File.Delete(music & "01-00000001one【x】.wav")
                   ' With the first file also gone, Button1 fails at the lowest ID itself.
                   main.Button1.PerformClick()
                   stopped()
               End Sub)
    End Sub
End Class
