''' <summary>
''' Diagnostics screen that goes full screen on load (hiding the cursor unless options allow it),
''' returns to frmCard on Done, and can delete the usage statistics database and then offer an
''' application restart.
''' </summary>
Public Class frmAdvancedDiagsPart2

    Sub GotoFormCard()
        frmNet.BarcodeDupesOkay = False
        frmCard.Start()
        frmCard.Show()
        Me.Hide()
        System.Windows.Forms.Application.DoEvents()
    End Sub
    Private Sub frmItems_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If FlagFullScreen Then
            If Opt.Options.DisplayMouse = False Then
                Cursor.Hide()
            End If
            FullScreen(Me)
        End If

    End Sub

    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        GotoFormCard()
    End Sub

    Sub start()

        Me.Show()
        System.Windows.Forms.Application.DoEvents()

    End Sub


    ''' <summary>
    ''' Case-insensitive search that returns the original-case text between start and fin; for
    ''' example str "Name=Bob;", start "name=", fin ";" gives c=1, d=9 and Mid(str,6,3) = "Bob". It
    ''' returns "" if start is absent, and the rest of str if fin is absent.
    ''' </summary>
    Function find(ByVal str As String, ByVal start As String, ByVal fin As String) As String
        start = start.ToUpper()
        fin = fin.ToUpper()
        Dim s As String = ""
        Dim c As Integer
        Dim d As Integer = 0
        c = InStr(str.ToUpper(), start)
        If c <> 0 Then
            d = InStr(c + Len(start), str.ToUpper(), fin)
            If d = 0 Then d = Len(str) + 1
            s = Mid(str, c + Len(start), d - (c + Len(start)))
        End If
        find = s
    End Function

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub btnResetStats_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetStats.Click

        Dim UsageDB As String = "usage.mdb"
        ' DataFolder is joined without a separator, so it must already end with one.
        UsageDB = DataFolder & UsageDB
        Try
            frmDatabase.cn.Close()
            IO.File.Delete(UsageDB)

            lblDone.Text = "Statistics Cleared. You should now restart the GalviRio application."
            lblDone.ForeColor = System.Drawing.Color.White
            btnResetStats.Visible = False
            lblReset.Visible = False
            btnRestart.Visible = True
        Catch ex As Exception
            lblDone.Text = "An error occurred while trying to delete the statistics file: " & ex.Message
            lblDone.ForeColor = System.Drawing.Color.Red
        End Try


    End Sub

    Public Sub Restart()
        Application.Restart()
    End Sub


    Private Sub btnRestart_Click(sender As Object, e As EventArgs) Handles btnRestart.Click
        Restart()
    End Sub
End Class
