Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Starts the stand-ins from stubs/ and pumps the form's messages while a test waits.</summary>
Module StandIns
    Public ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>Runs program with the given files of the tests' folder as its arguments.</summary>
    Function Start(ByVal program As String, ByVal ParamArray files As String()) As Process
        Dim arguments = String.Join(" ", files.Select(Function(file) """" & Path.Combine(Folder, file) & """"))
        Dim info As New ProcessStartInfo(program, arguments) With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
        Return Process.Start(info)
    End Function

    Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 5) As Boolean
        Dim limit = DateTime.Now.AddSeconds(seconds)
        Do Until condition() OrElse DateTime.Now > limit
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return condition()
    End Function
End Module
