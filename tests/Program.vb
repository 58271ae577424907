''' <summary>
''' Started by the close test in a process of its own, since Form1_Disposed ends the process: shows
''' Form1, moves it to the given place and closes it.
''' </summary>
Module Program
    Sub Main(ByVal args As String())
        Dim main As Form1 = WindowsApplication1.My.MyProject.Forms.Form1
        AddHandler main.Shown, Sub()
                                   main.SetDesktopLocation(CInt(args(0)), CInt(args(1)))
                                   main.Close()
                               End Sub
        Application.Run(main)
    End Sub
End Module
