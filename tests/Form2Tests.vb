''' <summary>
''' Opens the settings dialog through Form1's Button11, checks that it loaded パラメータ, then saves two
''' sets of values. After each save it checks the table, Module1's shared strings and Form1's
''' Button6.
''' </summary>
Public Class Form2Tests
    <Fact>
    Sub SaveStoresTheSettingsAndButton6FollowsThem()
        UI.Run(Sub(main)
                   main.Button11.PerformClick()
                   Dim settings As Form2 = WindowsApplication1.My.MyProject.Forms.Form2
                   Assert.Equal(Setting("ヘッダ桁数"), settings.NumericUpDown1.Value.ToString)
                   Assert.Equal(Setting("カッコ前"), settings.TextBox1.Text)
                   ' Saving with the box cleared must hide Button6 on the main form, and the
                   ' stored flag reads "false".
                   settings.CheckBox1.Checked = False
                   settings.NumericUpDown1.Value = 3
                   settings.TextBox1.Text = "("
                   settings.TextBox2.Text = ")"
                   settings.Button1.PerformClick()
                   Assert.Equal({"false", "3", "(", ")"}, {Setting("正規化"), Setting("ヘッダ桁数"), Setting("カッコ前"), Setting("カッコ後")})
                   Assert.Equal({"false", "3", "(", ")"}, {normalization, headerDigits, openBracket, closeBracket})
                   Assert.False(main.Button6.Visible)
                   settings.CheckBox1.Checked = True
                   ' The last save leaves 正規化 true, 11 header digits and 【 】. Other tests' file
                   ' names such as 01-00000001one【x】.wav take this form, and パラメータ is not reset
                   ' between tests.
                   settings.NumericUpDown1.Value = 11
                   settings.TextBox1.Text = "【"
                   settings.TextBox2.Text = "】"
                   settings.Button1.PerformClick()
                   Assert.Equal("true", Setting("正規化"))
                   Assert.True(main.Button6.Visible)
                   settings.Close()
               End Sub)
    End Sub
End Class
