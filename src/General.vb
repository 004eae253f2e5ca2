Module General
    ''' <summary>
    ''' The interface language: the labels built into the designers are Vietnamese. The start
    ''' replaces it with its first argument.
    ''' </summary>
    Public language As String = "Việt Nam"
    Public currentdir As String = AppDomain.CurrentDomain.BaseDirectory
    Public xd As String = vbNewLine
    Declare Function SetProcessWorkingSetSize Lib "kernel32" (ByVal hProcess As IntPtr, ByVal dwMinimumWorkingSetSize As Integer, ByVal dwMaximumWorkingSetSize As Integer) As Integer
    Sub setprocessworkingsetsize()
        Try : SetProcessWorkingSetSize(Process.GetCurrentProcess.Handle, -1, -1)
        Catch : End Try
    End Sub
    Function loadgeneralword() As String()
        Using sr As IO.StreamReader = IO.File.OpenText(currentdir & "\Language\" & language & ".txt")
            Do While sr.ReadLine.ToUpper <> "[GENERAL]"
            Loop
            Dim words As New List(Of String)
            Dim line As String = sr.ReadLine
            Do Until line Is Nothing OrElse line.StartsWith("[")
                words.Add(line)
                line = sr.ReadLine
            Loop
            Return words.ToArray
        End Using
    End Function
    ''' <summary>
    ''' The file that a command line starts: the quoted part when the line starts with a quote,
    ''' else the longest part before a space that names an existing file; "" when none does.
    ''' </summary>
    Function Getpath(ByVal commandline As String) As String
        If commandline.StartsWith("""") Then Return commandline.Split(""""c)(1)
        Dim fn As String = commandline
        Do Until IO.File.Exists(fn)
            If fn.LastIndexOf(" ") < 0 Then Return ""
            fn = fn.Substring(0, fn.LastIndexOf(" "))
        Loop
        Return fn
    End Function
    Sub browse(ByVal path As String)
        Shell("explorer /select,""" & path & """", AppWinStyle.NormalFocus)
    End Sub
End Module
