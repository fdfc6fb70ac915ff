Namespace Foundation

    ''' <summary>
    ''' The program is started from its Application folder (README: cd run/Application), and
    ''' DateUtil reads JapaneseCalendar.ini from the current directory. The tests take the same
    ''' current directory as the program before they reach DateUtil.
    ''' </summary>
    Friend Module RunTimeDirectory
        Friend Sub UseApplicationDirectory()
            Environment.CurrentDirectory = System.Windows.Forms.Application.StartupPath
        End Sub
    End Module

End Namespace
