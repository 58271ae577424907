''' <summary>
''' Fills the settings dialog from the key/value table パラメータ. On Button1, it copies the four
''' controls into Module1's shared setting strings, writes each one back to its row by key, and
''' makes Form1's Button6 follow the checkbox.
''' </summary>
Public Class Form2
    ''フォーム２　読込
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rs As New ADODB.Recordset
        rs.Open("select 設定内容,設定値 from パラメータ ;", DB, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
        Do Until rs.EOF
            Select Case rs.Fields("設定内容").Value.ToString
                Case "正規化"
                    ' Only the exact stored text "true" checks the box, and any other value leaves
                    ' it unchecked.
                    CheckBox1.Checked = (rs.Fields("設定値").Value.ToString = "true")
                Case "ヘッダ桁数"
                    ' A stored value outside the control's Minimum to Maximum range makes this
                    ' assignment throw.
                    NumericUpDown1.Value = rs.Fields("設定値").Value
                Case "カッコ前"
                    TextBox1.Text = rs.Fields("設定値").Value.ToString
                Case "カッコ後"
                    TextBox2.Text = rs.Fields("設定値").Value.ToString
            End Select
            rs.MoveNext()
        Loop
    End Sub

    ''ボタン１　イベント（保存）
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim cmd As New ADODB.Command
        ' The shared strings change before any update runs, so they hold the new values even if a
        ' write below throws.
        normalization = IIf(CheckBox1.Checked, "true", "false")
        headerDigits = NumericUpDown1.Value.ToString
        openBracket = TextBox1.Text
        closeBracket = TextBox2.Text
        cmd.ActiveConnection = DB
        ' Each Execute binds the two placeholders in order, value first and key second, and a key
        ' with no row updates nothing without raising an error.
        cmd.CommandText = "update パラメータ set 設定値 = ? where 設定内容 = ? ;"
        cmd.Execute(, New Object() {normalization, "正規化"})
        cmd.Execute(, New Object() {headerDigits, "ヘッダ桁数"})
        cmd.Execute(, New Object() {openBracket, "カッコ前"})
        cmd.Execute(, New Object() {closeBracket, "カッコ後"})
        ' Form1_Load と同じく、正規化が "false" ならＤＢリストを隠す
        Form1.Button6.Visible = CheckBox1.Checked
    End Sub
End Class
