Friend Module Program
    ''' <summary>The build folder: the programs, their stand-ins and this test assembly.</summary>
    Public ReadOnly Slozka As String = Path.GetDirectoryName(GetType(Program).Assembly.Location)
End Module
