' Records self-service transactions as rows of the Transactions table in the Jet/Access file
' usage.mdb under DataFolder, and can list up to 100 of those rows in ListView1. Start can show
' the form first and then runs FixDatabases, which prepares the Transactions table in three
' database files and prunes old rows. Callers set the public fields, or the nested Pay record, and
' then call Logsip2 or LogPayment; each builds an INSERT with quotes escaped by Sqlfilter. When an
' insert fails, the method logs through Evt, restores usage.mdb from its template if the file is
' missing, and reruns FixDatabases. The methods share cn, cmd, str and icount; each method opens
' its own connection into cn and closes it when it finishes.
Imports System
Imports System.Data.OleDb

Public Class frmDatabase
    ''' <summary>
    ''' Holds the values for one payment row that LogPayment reads. Clear returns every field to its
    ''' initial value, which puts TransType back to "Payment".
    ''' </summary>
    Public Class PaymentRecord
        Public TransType As String = "Payment"
        Public PatronID As String = ""
        Public ItemID As String = ""
        Public MediaType As String = ""
        Public Okay As Boolean = False
        Public Responselog As String = ""
        Public Request As String = ""
        Public Amount As String = ""
        Public MediaFee As String = ""
        Public Balance As String = ""
        Public Sub Clear()
            Amount = ""
            MediaFee = ""
            TransType = "Payment"
            PatronID = ""
            ItemID = ""
            MediaType = ""
            Okay = False
            Responselog = ""
            Request = ""
            Balance = ""


        End Sub
    End Class
    ''' <summary>
    ''' Logsip2 writes these fields exactly as they are set. If a caller never assigns one, its
    ''' initial short string is stored in the row.
    ''' </summary>
    Public TransType As String = "tt"
    Public PatronID As String = "pid"
    Public ItemID As String = "iid"
    Public MediaType As String = "mt"
    Public Itype As String = ""
    Public Okay As Boolean = False
    Public Responselog As String = "rsp"
    Public Request As String = "req"
    Public Balance As String = "bal"
    ''' <summary>
    ''' LogPayment never resets Pay, so any value left from one payment stays in place for the next
    ''' until Pay.Clear is called.
    ''' </summary>
    Public Pay As New PaymentRecord
    ''' <summary>
    ''' All methods reassign this shared connection before each use, so it must not be held open
    ''' across calls.
    ''' </summary>
    Friend cn As OleDbConnection
    Dim cmd As OleDbCommand
    Dim icount As Integer
    Dim str As String
    ''' <summary>
    ''' The form stays hidden unless Show_me is True. The database preparation runs either way.
    ''' </summary>
    Public Sub Start(Optional ByVal Show_me As Boolean = False)
        If Show_me Then
            Me.Show()
        End If
        FixDatabases()
    End Sub
    Private Sub BtnExist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExist.Click

    End Sub
    ''' <summary>
    ''' The template is copied from AppFolder into DataFolder only when the target is missing, so an
    ''' existing file is never overwritten. A failed copy is ignored silently, and the file is then
    ''' still absent for later opens.
    ''' </summary>
    Public Sub CheckFileExist(ByVal newfile As String, ByVal template As String)
        If Not IO.File.Exists(DataFolder & newfile) Then
            Try
                IO.File.Copy(AppFolder & template, DataFolder & newfile)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Opens usage.mdb, renames the first six list columns after the reader's field names, and adds
    ''' one item per row with seven cells. Any failure, for example fewer than six list columns, is
    ''' swallowed, and the list keeps whatever was added so far.
    ''' </summary>
    Public Sub ReadTable()
        Dim filename As String = "usage.mdb"
        Dim fullpath As String = DataFolder & filename

        ListView1.Items.Clear()


        Try
            cn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & fullpath & ";")
            cn.Open()

            cmd = New System.Data.OleDb.OleDbCommand("select top 100 * from Transactions", cn)
            Dim rd As System.Data.OleDb.OleDbDataReader = cmd.ExecuteReader()

            For x As Integer = 0 To 5
                ListView1.Columns.Item(x).Text = rd.GetName(x)
            Next x
            While rd.Read
                Dim itm As New ListViewItem
                itm.Text = CellText(rd, 0)
                itm.SubItems.Add(CellText(rd, 1))
                itm.SubItems.Add(CellText(rd, 2))
                itm.SubItems.Add(CellText(rd, 3))
                itm.SubItems.Add(CellText(rd, 4))
                itm.SubItems.Add(CellText(rd, 5))
                itm.SubItems.Add(CellText(rd, 6))

                ListView1.Items.Add(itm)
            End While
        Catch
        End Try
        cn.Close()
    End Sub
    ''' <summary>
    ''' A DBNull becomes an empty string. Any other value goes through CStr, so a date field shows
    ''' as text in the current culture.
    ''' </summary>
    Private Function CellText(ByVal rd As OleDbDataReader, ByVal i As Integer) As String
        If rd.IsDBNull(i) Then Return ""
        Return CStr(rd(i))
    End Function
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim filename As String = "usage.mdb"
        Dim fullpath As String = DataFolder & filename

        Try
            cn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & fullpath & ";")
            cn.Open()

            str = "insert into Transactions (DateTime,PatronID,ItemID) "
            str = str & "values(" & Now.ToString & ",'PatronID','ItemID')"
            cmd = New OleDbCommand(str, cn)
            icount = cmd.ExecuteNonQuery()
        Catch
        End Try
        cn.Close()
    End Sub

    Private Sub BtnAddfield_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\emp.mdb;")
        cn.Open()

        str = "ALTER TABLE table1 ADD City varchar(30)"
        cmd = New OleDbCommand(str, cn)
        icount = cmd.ExecuteNonQuery()
        MessageBox.Show(icount)
        cn.Close()
    End Sub
    ''' <summary>
    ''' Each file is handled on its own. When a file is missing, its steps fail and are swallowed,
    ''' and the next file is still processed.
    ''' </summary>
    Public Sub FixDatabases()
        FixDatabase(DataFolder & "usage.mdb")
        FixDatabase(DataFolder & "usagemaster.mdb")
        FixDatabase(DataFolder & "report.mdb")
    End Sub
    ''' <summary>
    ''' Each schema step has its own Try, so an expected failure does not stop the steps after it.
    ''' One such failure is ADD on a column that already exists. This lets the routine run again
    ''' safely on every start.
    ''' </summary>
    Public Sub FixDatabase(ByVal f As String)
        Try
            Dim attr As IO.FileAttributes = IO.File.GetAttributes(f)
            ' And Not clears only the ReadOnly bit and keeps the other attributes. Jet needs write
            ' access to run the ALTER and DELETE statements that follow.
            attr = attr And Not IO.FileAttributes.ReadOnly
            IO.File.SetAttributes(f, attr)
        Catch
        End Try
        Try
            cn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & f & ";")
            cn.Open()
        Catch ex As Exception
        End Try
        ' The substring matches both usage.mdb and usagemaster.mdb, but not report.mdb.
        If f.Contains("usage") Then
            If Master.Library = Master.Libraries.Pelvetra Then
                'special code for this library
                Try
                    ' These updates set a fixed Itype for two specific items. Repeating them
                    ' leaves the same result, so running them on every start is harmless.
                    str = "UPDATE Transactions SET Itype='CPBK' WHERE ItemID='31724011081104';"
                    cmd = New OleDbCommand(str, cn)
                    icount = cmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try
                Try
                    str = "UPDATE Transactions SET Itype='TCC' WHERE ItemID='31724011818711';"
                    cmd = New OleDbCommand(str, cn)
                    icount = cmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try

            End If
        End If
        ' Each column is first ADDed. If the column already exists, the ADD throws and is ignored,
        ' and the following ALTER COLUMN still sets the width to 100.
        Try
            str = "ALTER TABLE Transactions ADD Amount TEXT(100);"
            cmd = New OleDbCommand(str, cn)
            icount = cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            str = "ALTER TABLE Transactions ADD IType TEXT(40);"
            cmd = New OleDbCommand(str, cn)
            icount = cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            str = "ALTER TABLE Transactions ALTER COLUMN Amount TEXT(100);"
            cmd = New OleDbCommand(str, cn)
            icount = cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            str = "ALTER TABLE Transactions ADD MediaFee TEXT(100);"
            cmd = New OleDbCommand(str, cn)
            icount = cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            str = "ALTER TABLE Transactions ALTER COLUMN MediaFee TEXT(100);"
            cmd = New OleDbCommand(str, cn)
            icount = cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            str = "ALTER TABLE Transactions ADD Balance TEXT;"
            cmd = New OleDbCommand(str, cn)
            icount = cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            str = "delete from Transactions "
            ' The cutoff is Now minus 2*366 = 732 days. It is written in the invariant "yyyy-MM-dd
            ' HH:mm:ss" form between # delimiters, so the date literal does not depend on the
            ' machine's regional settings.
            str = str & "where TransTime < #" & Now.AddDays(-2 * 366).ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "#"
            cmd = New OleDbCommand(str, cn)
            icount = cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        cn.Close()
    End Sub
    ''' <summary>
    ''' Writes one row from the form's public fields. Amount and MediaFee are always written as
    ''' empty strings. Passing Timeout=True stores 'TIMEDOUT' in Response in place of Responselog.
    ''' </summary>
    Public Sub Logsip2(Optional ByVal Timeout As Boolean = False)
        Dim filename As String = "usage.mdb"
        Dim fullpath As String = DataFolder & filename

        Try
            cn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & fullpath & ";")
            cn.Open()

            str = "insert into Transactions ("
            str = str & "TransTime,"
            str = str & "TransType,"
            str = str & "PatronID,"
            str = str & "ItemID,"
            str = str & "MediaType,"
            str = str & "Itype,"
            str = str & "Okay,"
            str = str & "Response,"
            str = str & "Request,"
            str = str & "Amount,"
            str = str & "MediaFee,"
            str = str & "Balance) "

            str = str & "values ("
            ' TransTime is written from Now.ToString in the current culture, inside quotes, and
            ' the database parses it from that text.
            str = str & "'" & Now.ToString & "',"
            str = str & "'" & Sqlfilter(TransType) & "',"
            str = str & "'" & Sqlfilter(PatronID) & "',"
            str = str & "'" & Sqlfilter(ItemID) & "',"
            str = str & "'" & Sqlfilter(MediaType) & "',"
            str = str & "'" & Sqlfilter(Itype) & "',"
            ' Okay is stored as -1 or 0, which are Jet's numeric values for True and False.
            If Okay Then
                str = str & "-1,"
            Else
                str = str & "0,"
            End If
            If Timeout Then
                str = str & "'TIMEDOUT',"
            Else
                str = str & "'" & Sqlfilter(Responselog) & "',"
            End If
            str = str & "'" & Sqlfilter(Request) & "',"
            str = str & "'',"
            str = str & "'',"
            str = str & "'" & Sqlfilter(Balance) & "')"
            cmd = New OleDbCommand(str, cn)
            icount = cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' The error path logs both the message and the SQL text, then closes cn before trying
            ' to recover. FixDatabases reopens and closes cn itself. The failed row is not
            ' retried.
            Evt("database error", "frmDatabase.Logsip2", ex.Message)
            Evt("database error", "frmDatabase.Logsip2", str)
            cn.Close()
            CheckFileExist("usage.mdb", "usagemaster.mdb")
            FixDatabases()
        End Try
        cn.Close()
    End Sub
    ''' <summary>
    ''' Works like Logsip2, but takes its values from Pay, leaves out the Itype column, and fills in
    ''' Amount and MediaFee.
    ''' </summary>
    Public Sub LogPayment()
        Dim filename As String = "usage.mdb"
        Dim fullpath As String = DataFolder & filename

        Try
            cn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & fullpath & ";")
            cn.Open()

            str = "insert into Transactions ("
            str = str & "TransTime,"
            str = str & "TransType,"
            str = str & "PatronID,"
            str = str & "ItemID,"
            str = str & "MediaType,"
            str = str & "Okay,"
            str = str & "Response,"
            str = str & "Request,"
            str = str & "Amount,"
            str = str & "MediaFee,"
            str = str & "Balance) "

            str = str & "values ("
            str = str & "'" & Now.ToString & "',"
            str = str & "'" & Sqlfilter(Pay.TransType) & "',"
            str = str & "'" & Sqlfilter(Pay.PatronID) & "',"
            str = str & "'" & Sqlfilter(Pay.ItemID) & "',"
            str = str & "'" & Sqlfilter(Pay.MediaType) & "',"
            If Pay.Okay Then
                str = str & "-1,"
            Else
                str = str & "0,"
            End If
            str = str & "'" & Sqlfilter(Pay.Responselog) & "',"
            str = str & "'" & Sqlfilter(Pay.Request) & "',"
            str = str & "'" & Sqlfilter(Pay.Amount) & "',"
            str = str & "'" & Sqlfilter(Pay.MediaFee) & "',"
            str = str & "'" & Sqlfilter(Pay.Balance) & "')"
            cmd = New OleDbCommand(str, cn)
            icount = cmd.ExecuteNonQuery()
        Catch ex As Exception
            Evt("database error", "frmDatabase.LogPayment", ex.Message)
            Evt("database error", "frmDatabase.LogPayment", str)
            cn.Close()
            CheckFileExist("usage.mdb", "usagemaster.mdb")
            FixDatabases()
        End Try
        cn.Close()
    End Sub
    ''' <summary>
    ''' Doubling each single quote keeps the value inside its quoted SQL literal, so it's becomes
    ''' it''s. Nothing becomes an empty string.
    ''' </summary>
    Public Function Sqlfilter(ByVal a As String) As String
        If a Is Nothing Then Return ""
        Return a.Replace("'", "''")
    End Function
    ''' <summary>
    ''' Reloads the list from usage.mdb each time the button is clicked.
    ''' </summary>
    Private Sub BtnViewTrans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewTrans.Click
        ReadTable()
    End Sub
End Class
