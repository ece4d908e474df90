Module modWindows

    ''' <summary>
    ''' Allows the wait as used in automation to have the app process the event queue
    ''' </summary>
    ''' <param name="WaitInSeconds">How long you need to wait before continuing</param>
    ''' <remarks>This should be used instead of Sleep for VB.NET apps, unless you have a reason to not to</remarks>
    Public Sub Wait(WaitInSeconds As Integer)
        'OK, I pulled this off the net. But it is a nice use of the system timer and DoEvents

        'Create a stopwatch
        Dim swWaitTime As New Stopwatch
        'Start the stopwatch
        swWaitTime.Start()

        'Loop until the appropriate time in ms has elapsed
        While swWaitTime.ElapsedMilliseconds < (WaitInSeconds * 1000)
            'Allow other code to preprocess here
            System.Windows.Forms.Application.DoEvents()
        End While

        'Don't forget to stop the watch
        swWaitTime.Stop()

    End Sub

    ''' <summary>
    ''' Creates and starts a process
    ''' </summary>
    ''' <param name="sPath">The application that you want to start. example: notepad.exe</param>
    ''' <param name="sArguments">The arguments needed ""OR" empty</param>
    ''' <param name="bShowWindows">True or false</param>
    ''' <param name="bWait">If True function will wait for process to complete, else Function returns immediately</param>
    ''' <param name="sReturnCode">value returned by running process</param>
    ''' <param name="sReturnText">value returned by running process</param>
    ''' <returns>Return True or Exception</returns>
    ''' <remarks>Example 1.  'RunMyProccess("notepad.exe", "", False)
    '''          Example 2.  'RunMyProccess("notepad.exe")
    '''          Example 3.  'RunMyProccess("C:\Windows\notepad.exe", strResult, False, True)
    '''          Example 4.  'RunMyProccess("C:\MyTools\MyProc.exe", "-process -all", False)
    '''          Example 5.  'RunMyProccess("C:\MyTools\MyProc.exe", "-process -all",false,true,"C:\MyTools",strResult)
    '''          Example 6.  string strResult, strReturnCode; bRun = RunMyProccess(appName, strArguments, true, true, ref strResult, ref strReturnCode);
    ''' </remarks>
    Public Function RunMyProccess(
            ByVal sPath As String,
            Optional sArguments As String = "",
            Optional bShowWindows As Boolean = True,
            Optional bWait As Boolean = False,
            Optional sWorkingDir As String = "",
            Optional ByRef sReturnCode As String = "",
            Optional ByRef sReturnText As String = ""
            ) As Boolean

        'Start the specified process and wait for it to exit.
        'Set the UseShellExecute flag so that we can redirect the output.
        Dim bRunMyProccess As Boolean = False
        Dim psi As System.Diagnostics.ProcessStartInfo
        Dim proc As System.Diagnostics.Process = Nothing
        Try

            psi = New System.Diagnostics.ProcessStartInfo
            psi.FileName = sPath
            ' Redirecting output requires UseShellExecute to be False, or Process.Start throws.
            psi.RedirectStandardOutput = True
            psi.UseShellExecute = False
            ' An empty working directory makes the child start in this process's current
            ' directory.
            psi.WorkingDirectory = sWorkingDir
            If sArguments <> "" Then psi.Arguments = sArguments

            If bShowWindows Then
                psi.WindowStyle = ProcessWindowStyle.Normal
            Else
                psi.WindowStyle = ProcessWindowStyle.Hidden
                psi.CreateNoWindow = True
            End If

            proc = System.Diagnostics.Process.Start(psi)

            ' True means only that the process started. A failure while reading its output still
            ' returns True, with the exception message in sReturnText.
            bRunMyProccess = True

            ' ReadToEnd returns only when the child closes its standard output, so this waits even
            ' when bWait is False. It comes before the wait, so a child that writes more than the
            ' pipe holds is never left blocked on a full pipe.
            sReturnText = proc.StandardOutput.ReadToEnd

            If bWait Then
                ' Without a timeout, this blocks the calling thread until the child exits.
                proc.WaitForExit()
            End If

            sReturnCode = proc.ExitCode.ToString

        Catch ex As Exception
            Debug.Print(ex.Message)
            ' On failure the caller gets False and the message here, while sReturnCode keeps the
            ' value it was passed in.
            sReturnText = ex.Message
        Finally
            If proc IsNot Nothing Then proc.Dispose()
        End Try

        Return bRunMyProccess

    End Function

End Module
