Module Module1
    ''データベース接続（Form1_Load で data.mdb を開く）
    Public DB As New ADODB.Connection
    ''再生コマンドの MCI エイリアス
    Public aliasName As String = "jukebox"
    ''設定値（正規化, ヘッダ桁数, カッコ前, カッコ後）
    Public normalization, headerDigits, openBracket, closeBracket As String

    Public Declare Auto Function mciSendString Lib "winmm.dll" (ByVal lpszCommand As String, ByVal lpszReturnString As System.Text.StringBuilder, ByVal cchReturn As Integer, ByVal hwndCallback As IntPtr) As Integer
End Module
