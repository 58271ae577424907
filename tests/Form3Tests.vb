''' <summary>
''' Registers three files, opens the full list through Button6 and sorts it by name, then checks
''' that double-click, next and previous follow the grid's shown order in "db" mode.
''' </summary>
Public Class Form3Tests
    <Fact>
    Sub DbListShowsEveryRowAndPlaysItsShownOrderInDbMode()
        UI.Run(Sub(main)
                   Dim root As String = Folder(2, "01-00000001It's【Singer】.wav", "01-00000002two【x】.wav", "01-00000003three【x】.wav") & "\"
                   main.getallfiles(root)
                   main.Button6.PerformClick()
                   Dim list As Form3 = WindowsApplication1.My.MyProject.Forms.Form3
                   ' Sorting descending puts the first file in row 2, where its stored "&h039;"
                   ' must read as an apostrophe, and puts the third file in row 0.
                   list.DataGridView1.Sort(list.DataGridView1.Columns(0), ComponentModel.ListSortDirection.Descending)
                   Assert.Equal(3, list.DataGridView1.RowCount)
                   Assert.Equal({"01-00000001It's【Singer】.wav", root, "01-00000001", "It's", "Singer"}, list.DataGridView1.Rows(2).Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.Value))
                   DoubleClickRow(list.DataGridView1, 0)
                   Assert.Equal("01-00000003three【x】.wav", main.Label2.Text)
                   Assert.Equal("db", main.Label8.Text)
                   ' Label9 holds the grid row index, so Button4 moves to row 1 ("two") and
                   ' Button3 returns to row 0.
                   Assert.Equal("0", main.Label9.Text)
                   main.Button4.PerformClick()
                   Assert.Equal("01-00000002two【x】.wav", main.Label2.Text)
                   main.Button3.PerformClick()
                   Assert.Equal("01-00000003three【x】.wav", main.Label2.Text)
                   ' Stopping releases the alias so the next test starts idle.
                   main.Button2.PerformClick()
                   list.Close()
               End Sub)
    End Sub
End Class
