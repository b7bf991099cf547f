' Imports a delinquent-patron text file into the Patron table of patronstatus.mdb in DataFolder.
' start runs the import only when Opt.Options.OfflineUseDelinq is set, and hands it to a new
' thread. That thread reads the file one character at a time, splits each line into an ID and a
' status, and calls UpdatePatronDB, which updates a changed status or inserts a new patron.
' Progress is published in the public percent field. ImportTime gets the duration in milliseconds
' once the whole file has been read.
Imports System.Data.OleDb
Imports System.Threading
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Public Class frmImport
    Public busy As Boolean = True
    Dim showprogress As Boolean = False
    Public percent As Double = 0
    Public ImportTime As Long = 0

    Dim max As Double = 100

#Region "Initialize Import"
    Private Sub frmImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub start()
        If Opt.Options.OfflineUseDelinq Then
            Application.DoEvents()
            ImportDelinquentFile()
        End If
    End Sub

#End Region

#Region "Delinquent"
    ' Add or update Patron record in Patron database based on 
    ' entries in the delinquent file 

    Private Sub ImportDelinquentFile()
        Dim t As Thread
        ' start returns as soon as this thread begins, so callers read percent and ImportTime
        ' while the thread writes them.
        t = New Thread(AddressOf _ImportDelinquentFile_NewThread)
        t.Start()
    End Sub

    Private Sub _ImportDelinquentFile_NewThread()
        Dim cn As OleDbConnection = Nothing
        Dim sr As StreamReader = Nothing
        Dim DBname As String = "patronstatus.mdb"
        Dim pathPatron As String = DataFolder & DBname
        Dim charsRead As Integer = 0
        ' An exception anywhere in opening or reading ends the import with ImportTime unchanged,
        ' and Finally still closes the reader and the connection.
        Try
            cn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pathPatron & ";")
            cn.Open()

            Dim delinq_path As String = "C:\delinquent\"
            Dim delinq_filename As String = "delinq."

            Dim dliq_fileinfo = My.Computer.FileSystem.GetFileInfo(delinq_path & delinq_filename)
            If showprogress Then ProgressBar1.Maximum = dliq_fileinfo.Length
            ' max starts at 100 and is replaced by the file length in bytes before any percent is
            ' computed.
            max = dliq_fileinfo.Length
            Dim fs As New FileStream(delinq_path & delinq_filename, FileMode.Open, FileAccess.Read)
            sr = New StreamReader(fs)
            sr.BaseStream.Seek(0, SeekOrigin.Begin)

            Dim InBuf() As Char = Space(50)
            Dim ch As Integer
            Dim ImportStartTime As DateTime = Now
            Dim rval As String = ""
            Dim idstring As String = ""
            Dim patronstatus As String = ""
            Dim ix As Integer
            While sr.Peek > -1
                ' It counts characters, not records, so reading 5,000 characters of a 10,000-byte
                ' file gives a percent of 50.
                charsRead = charsRead + 1
                ch = sr.Read()
                ' Only a line feed (10) dispatches a line, so a last line with no trailing line
                ' feed is never processed. For "123|D|x" plus CR LF, idstring is "123" and
                ' patronstatus is "D". The CR stays after the second separator and so never
                ' reaches the status.
                If ch = 10 Then
                    ' Records read as "ID|status|...", and only the first two fields are used. A
                    ' record without two "|" separators is skipped.
                    ix = InStr(rval, "|")
                    If ix > 0 Then
                        idstring = Mid(rval, 1, ix - 1)
                        rval = Mid(rval, ix + 1)
                        ix = InStr(rval, "|")
                        If ix > 0 Then
                            patronstatus = Mid(rval, 1, ix - 1)
                            UpdatePatronDB(cn, idstring, patronstatus)
                        End If
                    End If
                    Try
                        If showprogress Then
                            ProgressBar1.Value = charsRead
                            ProgressBar1.Refresh()
                        End If
                        percent = (charsRead / max) * 100
                    Catch ex As Exception

                    End Try

                    rval = ""
                Else
                    rval = rval & Chr(ch)

                End If


            End While
            Dim ImportEndTime As DateTime = Now
            ImportTime = (ImportEndTime.Subtract(ImportStartTime)).TotalMilliseconds
        Catch ex As Exception

        Finally
            If sr IsNot Nothing Then sr.Close()
            If cn IsNot Nothing Then cn.Close()
        End Try
        If showprogress Then Close()

    End Sub

    ''' <summary>
    ''' Looks the patron up by PatronID and compares the stored status with the file's status. A
    ''' different status is rewritten together with a LastUpdated stamp in "yyyyMMdd HH:mm" form. An
    ''' equal status causes no write, and a missing patron is inserted. Exceptions are swallowed, so
    ''' one bad record never stops the caller's loop.
    ''' </summary>
    Public Sub UpdatePatronDB(ByVal cn As OleDbConnection, ByVal PatronID As String, ByVal PatronStatus As String)

        Dim drPatron As OleDbDataReader
        Dim sSQL As String
        Dim sID As String
        Dim currentstatus As String = ""
        sSQL = ""

        sSQL = "select * from Patron "
        sSQL = sSQL & "WHERE  (PatronID=?)"

        Try
            Dim cmd As New OleDbCommand(sSQL, cn)
            cmd.Parameters.AddWithValue("@PatronID", PatronID)
            drPatron = cmd.ExecuteReader()

            Dim dt As String = Format(Now, "yyyyMMdd HH:mm")
            If drPatron.Read Then
                ' Column 4 of "select *" is taken as the status and column 0 as the row key, so
                ' this depends on the table's column order. A null status fails the String
                ' conversion and lands in the Catch, which skips the record.
                currentstatus = drPatron.Item(4)
                If PatronStatus <> currentstatus Then
                    sID = drPatron.Item(0).ToString
                    sSQL = "UPDATE Patron "
                    sSQL = sSQL & "SET PatronID=?, "
                    sSQL = sSQL & "LastUpdated='" & dt & "', "
                    sSQL = sSQL & "Status=? "
                    sSQL = sSQL & " WHERE ID=" & sID
                    Dim cmdPatronUpdate As New OleDbCommand(sSQL, cn)
                    ' OleDb binds "?" placeholders by position, not by name, so these must be
                    ' added in the order PatronID, then Status.
                    cmdPatronUpdate.Parameters.AddWithValue("@PatronID", PatronID)
                    cmdPatronUpdate.Parameters.AddWithValue("@Status", PatronStatus)
                    cmdPatronUpdate.ExecuteNonQuery()
                End If

            Else
                'add new Patron Record
                sSQL = "INSERT into Patron ("
                sSQL = sSQL & "PatronID, LastUpdated, Status) "
                sSQL = sSQL & "values ("
                sSQL = sSQL & "?,"
                sSQL = sSQL & "'" & dt & "',"
                sSQL = sSQL & "?)"
                Dim cmdPatronAdd As New OleDbCommand(sSQL, cn)
                cmdPatronAdd.Parameters.AddWithValue("@PatronID", PatronID)
                cmdPatronAdd.Parameters.AddWithValue("@Status", PatronStatus)
                cmdPatronAdd.ExecuteNonQuery()
            End If

        Catch ex As Exception

        End Try

    End Sub

#End Region


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Only closes the form, and an import thread that has already started keeps running.
        Me.Close()
    End Sub


End Class
