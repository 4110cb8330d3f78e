Imports ADpro
Imports System
Imports System.Text

Namespace Global.ADwin.Compiler
''' <summary>
''' Runs an external program without a window and collects its standard output and error lines
''' through asynchronous events.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> _
Public Class ExternalCommandRunner
    Private stdOutBuilder As New StringBuilder
    Private stdErrBuilder As New StringBuilder

    Private Sub stdOutHandler(ByVal sendingProcess As Object, ByVal outLine As System.Diagnostics.DataReceivedEventArgs)
        ' Data is Nothing when the stream closes. Empty lines are dropped as well.
        If Not String.IsNullOrEmpty(outLine.Data) Then
            stdOutBuilder.AppendLine(outLine.Data)
        End If
    End Sub

    Private Sub stdErrHandler(ByVal sendingProcess As Object, ByVal outLine As System.Diagnostics.DataReceivedEventArgs)
        If Not String.IsNullOrEmpty(outLine.Data) Then
            stdErrBuilder.AppendLine(outLine.Data)
        End If
    End Sub

    ''' <summary>
    ''' Returns the exit code, or -1 when the process does not exit within Timeout milliseconds.
    ''' Stdout and StdErr are only assigned when it exits in time.
    ''' </summary>
    Friend Function RunCommand(ByVal Filename As String, ByVal Arguments As String, ByRef Stdout As String, ByRef StdErr As String, Optional WorkingDirectory As String = "", Optional ByVal Timeout As Integer = 10000) As Integer
        Dim CommandProcess As New System.Diagnostics.Process
        ' Each run returns only its own output.
        stdOutBuilder.Clear()
        stdErrBuilder.Clear()

        'Set working Directory, If Specified
        If (WorkingDirectory <> "") Then
            CommandProcess.StartInfo.WorkingDirectory = WorkingDirectory
        End If
        CommandProcess.StartInfo.FileName = Filename
        CommandProcess.StartInfo.Arguments = Arguments
        ' Redirecting the output streams requires UseShellExecute to be False.
        CommandProcess.StartInfo.UseShellExecute = False
        CommandProcess.StartInfo.CreateNoWindow = True
        CommandProcess.StartInfo.RedirectStandardOutput = True
        CommandProcess.StartInfo.RedirectStandardError = True

        'Add event handlers
        AddHandler CommandProcess.OutputDataReceived, AddressOf stdOutHandler
        AddHandler CommandProcess.ErrorDataReceived, AddressOf stdErrHandler

        'Start the process
        CommandProcess.Start()

        'Start asyncronous read
        CommandProcess.BeginOutputReadLine()
        ' Both reads must start before waiting, so neither pipe can fill and block the child
        ' process.
        CommandProcess.BeginErrorReadLine()

        If Not CommandProcess.WaitForExit(Timeout) Then
            'The process could Not finish in the specified time
            CommandProcess.Kill()
            RunCommand = -1
        Else
            'command executed succesfully,return Stdout and Errorlevel
            ' The timed wait returns before the asynchronous reads are done; this one waits for them.
            CommandProcess.WaitForExit()
            Stdout = stdOutBuilder.ToString
            StdErr = stdErrBuilder.ToString
            RunCommand = CommandProcess.ExitCode
        End If

    End Function
End Class
End Namespace
