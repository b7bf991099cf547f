' Routes unhandled exceptions from the UI thread and from the application domain to LogErr. LogErr
' first appends a report to ErrorLog.txt in DataFolder, then shows the details in a modal
' frmExceptionLog. Exceptions whose Source is System.Web.Services are only written to the file.
' ErrMain must run before the failures it should catch, and Windows Forms expects the
' ThreadException handler to be attached before the message loop starts.
Imports System
Imports System.Threading
Imports System.IO
Imports System.Diagnostics
Imports System.Environment
Imports System.Windows.Forms.Application
Public Module modErrors
    'Maps the Throwing of the Error with the HandleExp Method.
    Public Sub ErrMain()
        AddHandler Windows.Forms.Application.ThreadException, AddressOf HandleExp
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf HandleAppDomainExp
    End Sub

    Public Sub ExitApp()
        Windows.Forms.Application.Exit()
    End Sub

    Public Sub HandleExp(ByVal Sender As System.Object, ByVal t As System.Threading.ThreadExceptionEventArgs)
        LogErr(t.Exception)
    End Sub

    Public Sub HandleAppDomainExp(ByVal sender As Object, ByVal args As UnhandledExceptionEventArgs)
        ' ExceptionObject is typed as Object, so it is converted to Exception here through late
        ' binding.
        LogErr(args.ExceptionObject)
    End Sub

    Public Sub LogErr(ByVal e As Exception)
        ' The file is written before any checks, so every exception that reaches this method
        ' leaves a record even when no dialog is shown.
        WriteErrorFile(e)
        ' The Source is trimmed and upper-cased, so the comparison ignores case and surrounding
        ' spaces.
        If e.Source.ToUpper.Trim = "SYSTEM.WEB.SERVICES" Then
            Exit Sub
        End If

        Dim frmErrorLogger As New frmExceptionLog
        With frmErrorLogger
            .ErrorType = e.GetType.ToString()
            .ErrorMessage = e.Message
            .ErrorStack = e.StackTrace

        End With
        ' ShowDialog blocks the calling thread until the user closes the error window.
        frmErrorLogger.ShowDialog()
    End Sub

    Public Sub WriteErrorFile(ByVal e As Exception)
        Dim src As String = e.Source
        Dim msg As String = e.Message
        Dim stk As String = e.StackTrace
        Dim inMsg As String
        Try
            ' Only the first inner exception's message is kept. If there is none, inMsg stays
            ' Nothing and the Inner Exception line is left out of the report.
            If e.InnerException IsNot Nothing Then
                inMsg = e.InnerException.Message
            End If
        Catch ex As Exception
        End Try

        Dim fPath As String = DataFolder
        ' FileMode.Append creates ErrorLog.txt if it is missing and otherwise adds to its end, so
        ' reports build up across runs.
        Using fs = New FileStream(Path.Combine(fPath, "ErrorLog.txt"), FileMode.Append, FileAccess.Write)
            Using sw = New StreamWriter(fs)
                sw.Write("Source: " & src & vbCrLf)
                sw.Write("Message: " & msg & vbCrLf)
                If inMsg IsNot Nothing Then
                    sw.Write("Inner Exception: " & inMsg & vbCrLf)
                End If
                sw.Write("StackTrace: " & stk & vbCrLf)
                ' The dotted rule separates the exception details from the system snapshot, and
                ' the line of equals signs below ends each entry.
                sw.Write("..........................................................................................." & vbCrLf)
                sw.Write("Date/Time: " & DateTime.Now.ToString() & vbCrLf)
                sw.Write("Application Version: " & Windows.Forms.Application.ProductVersion & vbCrLf)
                sw.Write("Culture: " & My.Computer.Info.InstalledUICulture.DisplayName & vbCrLf)
                sw.Write("OS Full Name: " & My.Computer.Info.OSFullName & vbCrLf)
                sw.Write("OS Platform: " & My.Computer.Info.OSPlatform & vbCrLf)
                sw.Write("OS Version: " & My.Computer.Info.OSVersion & vbCrLf)
                sw.Write("Available Physical Memory: " & My.Computer.Info.AvailablePhysicalMemory.ToString() & vbCrLf)
                sw.Write("Available Virtual Memory: " & My.Computer.Info.AvailableVirtualMemory.ToString() & vbCrLf)
                sw.Write("Total Physical Memory: " & My.Computer.Info.TotalPhysicalMemory & vbCrLf)
                sw.Write("Total Virtual Memory: " & My.Computer.Info.TotalVirtualMemory.ToString() & vbCrLf)
                sw.Write("Process Memory: " & My.Application.Info.WorkingSet.ToString() & vbCrLf)
                sw.Write("===========================================================================================" & vbCrLf)
                sw.Close()
            End Using
            fs.Close()
        End Using
    End Sub

End Module
