Imports System.Threading
Imports System.Net
Imports System.IO

Public Class FrmUpdateGet
#Region " DECLARATIONS "
    Public Enum UpdateStati
        None = 0
        Busy = 1
        ReadytoApply = 2
        Initializing = 3
    End Enum
    Enum Netstat
        s0_ready = 0
        s1_busy = 1
        s2_failed = 2
    End Enum
    Enum Ch
        c1_sizesvr = 1 '1
        c2_datesvr = 2 '2
        c3_NeedApply = 3 '3
        c4_NeedApplyReason = 4 '4
        c5_NeedDownload = 5 '5
        C6_NeedDownloadReason = 6 '6
        c7_need = 7 '7
    End Enum
    Enum Tasks
        u00_idle = 0
        u01_start = 1
        u02_checkforupdates = 2
        u02a_getfolderlist = 3
        u02b_folderlistready = 35
        u03_getfilelist = 4
        u04_filelistready = 5
        u05_parsefilelist = 6
        u06_checkfornewfiles = 7
        u07_morefilestocopy = 8
        u08_requestfile = 9
        u09_waitingforfile = 10
    End Enum
    Dim webc As New System.Net.WebClient
    Dim data() As Byte
    Dim stringdata As String

    Public UpdateStatus As UpdateStati = UpdateStati.Initializing
    Public UpdateLastMessage As String = ""
    Public MyFolder As String = ComputerID

    Dim wc As New System.Net.WebClient

    Dim current_task As Tasks = Tasks.u00_idle
    Dim time_to_checkupdates As Double
    Dim downloadready As Netstat = Netstat.s0_ready
    Dim downloadprogress As Boolean = False 'for the progress display...
    Dim downloadbytes As Long 'downloaded for one file (to count progress)
    Dim downloadoriginalsize As Long = 100
    Dim downloadoriginaldate As Date = CDate("1/1/07")
    Dim folderlistready As Netstat = Netstat.s0_ready
    Dim filelistready As Netstat = Netstat.s0_ready
    Dim url1 As String = My.Settings.UpdateUrl1
    Dim url2 As String = My.Settings.UpdateUrl2
    Dim url3 As String = My.Settings.UpdateUrl3
    Dim url As String = url1
    Dim failed_lasttime As Boolean = False

    Public Sub Start(Optional ByVal Show_me As Boolean = False)
        If Show_me Then Me.Show()
        If current_task = Tasks.u00_idle Then
            time_to_checkupdates = 2000 'first check
            current_task = Tasks.u02_checkforupdates
        End If
    End Sub
    Public Sub Check_now()
        If current_task = Tasks.u02_checkforupdates Then
            time_to_checkupdates = 0
        End If
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        lblLastMsg.Text = UpdateLastMessage
        AutomaticUpdateCheck()
        Select Case current_task
            Case Tasks.u01_start
                time_to_checkupdates = 420000 '7 min is our new fastest update
                current_task = Tasks.u02_checkforupdates
            Case Tasks.u02_checkforupdates
                'counts down to the next update.  then reads the list of folders.
                lblTimeTilCheck.Text = Format(time_to_checkupdates, "0")
                If time_to_checkupdates > 0 Then
                    time_to_checkupdates -= Timer1.Interval
                Else
                    current_task = Tasks.u02a_getfolderlist
                    Logit("Getting Folder List...")
                    Readfolderlist()
                End If
            Case Tasks.u02a_getfolderlist
                If folderlistready = Netstat.s2_failed Then
                    Logit("Failed" & vbCrLf)
                    current_task = Tasks.u01_start
                End If
                If folderlistready <> Netstat.s0_ready Then Exit Sub
                Logit("Okay!" & vbCrLf)
                current_task = Tasks.u02b_folderlistready
            Case Tasks.u02b_folderlistready
                'Reply should be a complete webpage with folders on it.
                Try
                    stringdata = System.Text.Encoding.ASCII.GetString(data)
                Catch ex As Exception
                    Logit("Data Error" & vbCrLf)
                    stringdata = ""
                End Try
                TextReply.Text = stringdata
                'i want to know what is my folder (get my folder name)
                Parsefolderlist()
                lblFolder.Text = MyFolder
                current_task = Tasks.u03_getfilelist
                Logit("Getting File List...")
                Readfilelist()
            Case Tasks.u03_getfilelist
                If filelistready = Netstat.s2_failed Then
                    Logit("Failed" & vbCrLf)
                    current_task = Tasks.u01_start
                End If
                If filelistready <> Netstat.s0_ready Then Exit Sub
                Logit("Okay!" & vbCrLf)
                current_task = Tasks.u04_filelistready
            Case Tasks.u04_filelistready
                Try
                    stringdata = System.Text.Encoding.ASCII.GetString(data)
                Catch ex As Exception
                    Logit("Data Error" & vbCrLf)
                    stringdata = ""
                End Try
                TextReply.Text = stringdata
                Parsefilelist()
                Comparefiles()
                current_task = Tasks.u06_checkfornewfiles
            Case Tasks.u06_checkfornewfiles
                Logit("Yup" & vbCrLf)
                Dim fnm As String = ""
                Dim srvdate As Date
                Dim srvsize As Double
                fnm = AnyFilesToDownload(srvdate, srvsize)
                If fnm = "" Then
                    'nothing to do... so the task goes back to waiting.
                    current_task = Tasks.u01_start
                    Exit Sub
                Else
                    current_task = Tasks.u09_waitingforfile
                    lblFileDownload.Text = fnm
                    UpdateLastMessage = "Downloading " & fnm
                    Downloadfile(fnm, srvdate, srvsize) 'Update the date when it starts downloading.
                    Exit Sub
                End If
            Case Tasks.u09_waitingforfile

                If downloadready = Netstat.s1_busy Then Exit Sub 'not done. keep waiting.

                'done. what was the result?
                If downloadready = Netstat.s0_ready Then
                    Logit("Download Success" & vbCrLf)
                    time_to_checkupdates = 2000
                    current_task = Tasks.u02_checkforupdates 'already downloaded one.  go check for more.
                End If
                If downloadready = Netstat.s2_failed Then
                    Logit("Download Failed" & vbCrLf)
                    current_task = Tasks.u01_start
                    Exit Sub
                End If
        End Select
    End Sub
    Public Sub AutomaticUpdateCheck()
        If Not Opt.Options.AutomaticUpdates Then Exit Sub
        Dim lastautofname As String = DataFolder & "LastAutomaticUpdate.txt"
        Static updatecounter As Double = 0
        Static lastautoupdatedate As String = ""
        If lastautoupdatedate = "" AndAlso File.Exists(lastautofname) Then
            Dim sr As New StreamReader(lastautofname)
            lastautoupdatedate = sr.ReadLine
            sr.Close()
        End If
        If lastautoupdatedate = "" Then lastautoupdatedate = "Never"
        If lastautoupdatedate <> Format(Today, "MM/dd/yyyy") Then 'no need to update more than once per day.
            If UpdateStatus <> UpdateStati.ReadytoApply Then 'if there isnt an update to apply dont update yet.
                Exit Sub
            End If
            updatecounter += 1
            If updatecounter > 20 Then 'Mark the file as updated today.
                Dim lastautoupdate As String = Format(Today, "MM/dd/yyyy")
                Dim sw As New StreamWriter(lastautofname)
                sw.WriteLine(lastautoupdate)
                sw.Close()
                ApplyUpdates()
            End If
        End If

    End Sub

    Public Sub ApplyUpdates()
        'load the update program to auto apply the update.
        If Not FlagFullScreen Then 'do galvirio normally and apply updates.
            Dim ps As New Process
            ps.StartInfo.FileName = AppFolder & "UpdateGalviRio.exe"
            ps.Start()
            frmNet.EndProgram()
            End
        End If
        'in full screen do not start the other program.

    End Sub
    Public Function AnyFilesToDownload(ByRef srvdate As Date, ByRef srvsize As Double) As String
        'finds the first file that we should update.  Returns "" if not found, and 
        'returns the file name.  Sets the server date.. just in case.
        For i As Integer = 0 To ListView1.Items.Count - 1
            Dim fnm As String = ListView1.Items(i).Text
            If UCase(ListView1.Items(i).SubItems(Ch.c5_NeedDownload).Text) = "TRUE" Then
                'get the info to send out. then exit the function.
                Try
                    srvdate = CDate(ListView1.Items(i).SubItems(Ch.c2_datesvr).Text)
                Catch ex As Exception
                    srvdate = CDate("1/1/7")
                End Try
                srvsize = Val(ListView1.Items(i).SubItems(Ch.c1_sizesvr).Text)
                Return fnm
            End If
        Next
        Return ""
    End Function

    Public Sub Comparefiles() 'compares the local computer with the files on the server.
        Dim appliesneeded As Boolean = False
        Dim downloadsneeded As Boolean = False
        Dim need_apply As Boolean = True
        Dim need_download As Boolean = True

        'needapply & needdownload are one if any need to be applied and none need to be applied.
        For i As Integer = 0 To ListView1.Items.Count - 1
            Dim fnm As String = ListView1.Items(i).Text
            need_apply = False 'initial to know if we need an update.  They could already have it.
            'This is a little complicated.  The need_apply is used to flag that there is a newer file,
            'and the download should flag as upto date instead of needing an update.
            Dim need_apply_reason As String = ""
            Dim need_download_reason As String = ""

            'see if it even exists on the computer.
            'don't even check (ever) files with extensions of .pdb
            Dim donotcheck As Boolean = False
            If (fnm.ToUpper.EndsWith(".PDB")) Then donotcheck = True
            If donotcheck = False Then
                Dim flnm As String = AppFolder & fnm
                If fnm.ToUpper.EndsWith(".WMV") Then
                    flnm = MediaFolder & fnm
                End If
                If fnm.ToUpper.EndsWith(".WAV") Then
                    flnm = MediaFolder & fnm
                End If
                'Here is where we first check if we even have the file.  
                If Not File.Exists(flnm) Then
                    need_apply = True 'no file, so we need to apply the new one.
                    need_apply_reason = "file not in galvirio"
                End If
                'check the dates if the file isn't missing
                If Not need_apply Then
                    'get the dates for both the server and locally to compare.
                    Dim mydate As Date, srvdate As Date
                    Dim minutesdiff As Long
                    Dim myfile As FileInfo

                    Try
                        srvdate = CDate(ListView1.Items(i).SubItems(Ch.c2_datesvr).Text)
                        srvdate = srvdate.AddSeconds(-(srvdate.Second))
                    Catch ex As Exception
                        srvdate = CDate("1/1/7")
                    End Try
                    myfile = New FileInfo(flnm)
                    mydate = myfile.LastWriteTime
                    mydate = mydate.AddSeconds(-(mydate.Second))
                    minutesdiff = DateDiff(DateInterval.Minute, srvdate, mydate)
                    'figure if we need to update. 
                    ' the only filter we need is less than 0. (behind). 
                    If minutesdiff = 0 Or Math.Abs(minutesdiff) = 60 Then 'it is the same or off by 1 hr
                        'do nothing.  these are okay.
                    Else
                        If minutesdiff < 0 Then 'we need to update if the clock goes backwards.
                            need_apply = True
                            need_apply_reason = "datetime differs in galvirio"
                        End If
                    End If

                End If

                need_download = False 'start fresh here.
                If Not need_apply Then
                    need_download = False
                    need_download_reason = "already applied"
                Else 'now we need to check the other folders. UpdateFolder
                    flnm = UpdateFolder & fnm
                    If Not File.Exists(flnm) Then
                        need_download = True 'no file, so we need to download the new one.
                        need_download_reason = "file not in update"
                    End If
                    'check the size
                    If Not need_download Then
                        Try
                            Dim myfile As New FileInfo(flnm)
                            If Val(ListView1.Items(i).SubItems(Ch.c1_sizesvr).Text) <> myfile.Length Then
                                need_download = True
                                need_download_reason = "filesize differs in update"
                            End If
                        Catch ex As Exception
                            need_download = True
                            need_download_reason = "error comparing filesize in update"
                        End Try
                    End If
                    'check the dates
                    If Not need_download Then
                        'get the dates for both the server and locally to compare.
                        Dim mydate As Date, srvdate As Date
                        Dim minutesdiff As Long

                        Try
                            srvdate = CDate(ListView1.Items(i).SubItems(Ch.c2_datesvr).Text)
                            srvdate = srvdate.AddSeconds(-(srvdate.Second))
                        Catch ex As Exception
                            srvdate = CDate("1/1/7")
                        End Try
                        Dim myfile As New FileInfo(flnm)
                        mydate = myfile.LastWriteTime
                        mydate = mydate.AddSeconds(-(mydate.Second))
                        minutesdiff = DateDiff(DateInterval.Minute, srvdate, mydate)

                        'figure if we need to update. 
                        If minutesdiff = 0 Or Math.Abs(minutesdiff) = 60 Then 'it is the same or off by 1 hr
                            'do nothing.  these are okay.
                        Else
                            If minutesdiff < 0 Then 'we need to update if minutesdiff < 0,  if 0 or > 0 is okay.
                                need_download = True
                                need_download_reason = "datetime differs in update"
                            End If
                        End If
                    End If
                End If

                'Now we get to write the status information.
                ListView1.Items(i).SubItems(Ch.c3_NeedApply).Text = need_apply.ToString
                ListView1.Items(i).SubItems(Ch.c4_NeedApplyReason).Text = need_apply_reason
                ListView1.Items(i).SubItems(Ch.c5_NeedDownload).Text = need_download.ToString
                ListView1.Items(i).SubItems(Ch.C6_NeedDownloadReason).Text = need_download_reason

                If need_download Then downloadsneeded = True
                If need_apply Then appliesneeded = True

            End If
        Next
        If downloadsneeded Then
            UpdateStatus = UpdateStati.Busy
        Else
            If appliesneeded Then
                UpdateStatus = UpdateStati.ReadytoApply
            Else
                UpdateStatus = UpdateStati.None
            End If
        End If


    End Sub

    Public Sub Parsefolderlist() 'parse the list of files into a list of folders
        Try
            stringdata = System.Text.Encoding.ASCII.GetString(data)
        Catch ex As Exception
            stringdata = ""
        End Try
        'Would be data that looks like a directory (probably html)
        Try
            ListView1.Items.Clear()
            Dim s As String = stringdata

            Dim idx As Integer = 0
            Dim x As Integer = 0
            idx = InStr(UCase(s), "PARENT")
            Dim endofdata As Integer = InStr(UCase(s), "/PRE")
            If idx = 0 Then Exit Sub 'don't have it.
            idx = idx + 29
            Do

                ' we know the 1st datapoint is the date like "12/04/08 8:18 AM  ", so let's parse that.
                Dim srvdate As Date
                Dim tempString As String
                tempString = Mid(s, idx, 38)
                If Not Date.TryParse(tempString, srvdate) Then
                    srvdate = CDate("1/1/2001") 'not a valid date.
                End If
                Dim server_size As Double
                idx = idx + 38
                tempString = Mid(s, idx, 13)
                server_size = Val((tempString))
                idx = idx + 13
                'find the ">" (the first one after idx)
                x = InStr(idx, s, ">") + 1
                'find the "<" (the first one after idx)
                Dim pos As Integer = InStr(x, s, "<") - x
                'this is where between x and pos is our foldername
                Dim fname As String = Mid(s, x, pos)

                'if folders, only get the folder
                If server_size = 0 Then
                    Dim newone As New ListViewItem
                    newone.Text = fname 'the folder name
                    If InStr(UCase(fname), ComputerID) Then
                        'mark my folder.
                        MyFolder = Trim(fname)
                    End If
                    newone.SubItems.Add(server_size.ToString)
                    newone.SubItems.Add(srvdate.ToString)
                    newone.SubItems.Add("")
                    newone.SubItems.Add("")
                    newone.SubItems.Add("")
                    newone.SubItems.Add("")
                    newone.SubItems.Add("")
                    newone.SubItems.Add("")
                    newone.SubItems.Add("")
                    ListView1.Items.Add(newone)
                End If

                'reset the idx to the next location.
                idx = x + pos
                idx = InStr(idx, s, "br>") + 3

            Loop Until (idx + 20) > endofdata
        Catch

        End Try


    End Sub

    Public Sub Parsefilelist() 'parse all information
        Try
            stringdata = System.Text.Encoding.ASCII.GetString(data)
        Catch ex As Exception
            stringdata = ""
        End Try
        Try
            ListView1.Items.Clear()
            Dim s As String = stringdata
            Dim idx As Integer = 0
            Dim x As Integer = 0
            idx = InStr(UCase(s), "PARENT")
            Dim endofdata As Integer = InStr(UCase(s), "/PRE")
            If idx = 0 Then Exit Sub 'don't have it.
            idx = idx + 29
            Do

                ' we know the 1st datapoint is the date like "12/04/08 8:18 AM  ", so let's parse that.
                Dim srvdate As Date
                Dim tempString As String
                tempString = Mid(s, idx, 21)
                If Not Date.TryParse(tempString, srvdate) Then
                    srvdate = CDate("1/1/2001") 'not a valid date.
                Else
                    srvdate = srvdate.AddSeconds(-(srvdate.Second))
                End If
                Dim server_size As Double
                idx = idx + 21
                tempString = Mid(s, idx, 12)
                server_size = Val((tempString))

                idx = idx + 12
                'find the ">" (the first one after idx)
                x = InStr(idx, s, ">") + 1
                'find the "<" (the first one after idx)
                Dim pos As Integer = InStr(x, s, "<") - x
                'this is where between x and pos is our filename

                Dim fname As String = Mid(s, x, pos)

                'this is where we parse out files vs folders.
                If server_size > 0 Then
                    Dim newone As New ListViewItem
                    newone.Text = fname
                    newone.SubItems.Add(server_size.ToString)
                    newone.SubItems.Add(srvdate.ToString)
                    newone.SubItems.Add("")
                    newone.SubItems.Add("")
                    newone.SubItems.Add("")
                    newone.SubItems.Add("")
                    newone.SubItems.Add("")
                    newone.SubItems.Add("")
                    newone.SubItems.Add("")
                    ListView1.Items.Add(newone)
                End If
                'reset the idx to the next location.
                idx = x + pos
                idx = InStr(idx, s, "br>") + 3

            Loop Until (idx + 20) > endofdata
        Catch

        End Try

    End Sub

    Public Sub Downloadfile(ByVal filename As String, ByVal srvdate As Date, ByVal srvsize As Long) 'download a specific file. 
        Dim newthread As New System.Threading.Thread(AddressOf Downloadfile_newthread)
        'cant send useful stuff in so dirty hack here.
        downloadoriginaldate = srvdate 'set the original date
        downloadoriginalsize = srvsize 'set the original size.
        newthread.Start(filename)

    End Sub
    Public Sub Downloadfile_newthread(ByVal flnm As Object)
        Dim resp As System.Net.HttpWebResponse = Nothing
        downloadready = Netstat.s1_busy
        downloadbytes = 0
        downloadprogress = False
        If downloadoriginalsize = 0 Then downloadready = Netstat.s2_failed
        Dim wr As HttpWebRequest
        Try
            wr = WebRequest.Create(url & MyFolder & "/" & flnm.ToString)
            wr.Timeout = 100000 '100 seconds
            wr.AllowWriteStreamBuffering = False
            resp = wr.GetResponse()
            Dim respstream As Stream = resp.GetResponseStream()
            Dim fname As String = ""
            If InStr(UCase(flnm.ToString), "UPDATEGALVIRIO") Then
                fname = AppFolder & flnm.ToString
            Else
                fname = UpdateFolder & flnm.ToString
            End If

            Try
                IO.Directory.CreateDirectory(UpdateFolder) 'create the update folder if it needed it.
            Catch

            End Try

            Dim fs As New FileStream(fname, FileMode.Create)
            Dim by(256) As Byte
            Dim sz As Integer = respstream.Read(by, 0, by.Length)
            Do While (sz > 0)
                fs.Write(by, 0, sz)
                sz = respstream.Read(by, 0, by.Length)
                Try
                    downloadbytes += sz
                    UpdateLastMessage = flnm + " " + Format(downloadbytes / downloadoriginalsize, "0 %")
                Catch

                End Try
            Loop
            fs.Close()
            Dim dfile As New System.IO.FileInfo(fname)
            dfile.LastWriteTime = downloadoriginaldate 'reset back to the original time on the server.
            respstream.Close()
            resp.Close()
            'Did it download completely?
            If (dfile.Length <> downloadoriginalsize) Then
                downloadready = Netstat.s2_failed
                UpdateLastMessage = flnm + " (Error 1, trying again later.)"
            Else
                downloadready = Netstat.s0_ready
                UpdateLastMessage = flnm + " (Complete No Errors)"
            End If
            Exit Sub
        Catch ex As Exception
            Try
                UpdateLastMessage = flnm + " (Error 2, trying again later.)"
                downloadready = Netstat.s2_failed
                resp.Close()
            Catch

            End Try
            Exit Sub 'just try again later.
        End Try

    End Sub


    Public Sub Readfolderlist() 'done one at a time.
        Dim newthread As New System.Threading.Thread(AddressOf Readfolderlist_newthread)
        newthread.Start(5)
        Exit Sub


    End Sub
    Public Sub Readfolderlist_newthread(ByVal x As Object)
        If failed_lasttime = True Then
            If url = url1 Then
                url = url2
            ElseIf url = url2 Then
                url = url3
            Else
                url = url1
            End If
        End If
        Dim uri1 As New Uri(url)
        data = Nothing
        folderlistready = Netstat.s1_busy
        Try
            data = webc.DownloadData(uri1)
            folderlistready = Netstat.s0_ready
            failed_lasttime = False
        Catch ex As Exception
            folderlistready = Netstat.s2_failed
            ' try a different url next time. just cycle through them!
            failed_lasttime = True
        End Try

        Exit Sub


    End Sub

    Public Sub Readfilelist()
        Dim newthread As New System.Threading.Thread(AddressOf Readfilelist_newthread)
        newthread.Start()
    End Sub
    Public Sub Readfilelist_newthread()
        Dim uri1 As New Uri(url & MyFolder & "/")
        'Return the data in this bit, which is found in the data var
        data = Nothing
        filelistready = Netstat.s1_busy
        Try
            data = webc.DownloadData(uri1)
            filelistready = Netstat.s0_ready
        Catch ex As Exception
            filelistready = Netstat.s2_failed
        End Try

        Exit Sub
    End Sub


    Public Sub Logit(ByVal a As String)
        txtLog.AppendText(a)
    End Sub
#End Region
#Region " FORM STUFF "
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub FrmUpdateGet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
#End Region
End Class
