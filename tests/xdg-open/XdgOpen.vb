' Test data for DialogTests: an xdg-open that only writes what it is given, a line each, to
' $HOME/opened.log, so that a test sees what the program handed to the system's handler.
Module XdgOpen

    Sub Main(args As String())
        File.AppendAllLines(Path.Combine(Environment.GetEnvironmentVariable("HOME"), "opened.log"), args)
    End Sub
End Module
