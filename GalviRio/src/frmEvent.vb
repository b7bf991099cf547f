''' <summary>
''' Displays a rolling log of events in a grid, with the newest entry on top and at most ten rows
''' kept. LogEvt is the entry point that fills the grid: it trims the oldest row, inserts a new row
''' at the top, then writes the timestamp, type, source and text into it. The page buttons scroll
''' the grid by about one screen of rows, clamped to the first or last row. On load the form goes
''' full screen, hiding the cursor if the options say so, or otherwise shows a Test button that
''' sends a sample event through Evt.
''' </summary>
Public Class frmEvent

    Sub start()

    End Sub

    Private Sub btnHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Hide()
    End Sub

    Public Sub LogEvt(ByVal typ As String, ByVal src As String, ByVal evt As String)
        With dgvEvents
            Dim num As Integer
            num = .RowCount
            ' Newest rows go on top, so the bottom row is the oldest; it is dropped once ten rows
            ' exist.
            If .RowCount >= 10 Then
                .Rows.RemoveAt(num - 1) 'Remove last row if reached 10 rows
            End If
            num = .RowCount
            ' Inserting at index 0 moves every older row down by one, so row 0 is always the entry
            ' just added.
            .Rows.Insert(0, 1) 'Insert new row @top
            With .Rows(0) 'Now with the new row
                ' The timestamp shows the day of the month and the time to hundredths of a second,
                ' for example "07 14:05:09.42".
                .Cells(0).Value = Format(Now, "dd HH:mm:ss.ff")
                .Cells(1).Value = typ
                .Cells(2).Value = src
                .Cells(3).Value = evt
            End With
        End With
    End Sub

    Private Sub btnPageUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPageUp.Click
        If dgvEvents.RowCount = 0 Then Exit Sub
        Dim intRow As Integer
        Dim intPageRows As Integer
        intRow = dgvEvents.FirstDisplayedScrollingRowIndex
        ' Dividing the grid height by the row height gives a Double that is rounded when stored as
        ' an Integer; for a height of 300 and rows 22 high, 13.64 - 1 = 12.64, which rounds to 13
        ' rows per page.
        intPageRows = dgvEvents.Height / dgvEvents.RowTemplate.Height - 1
        intRow -= intPageRows
        If intRow < 0 Then intRow = 0
        dgvEvents.FirstDisplayedScrollingRowIndex = intRow
    End Sub
    Private Sub btnPageDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPageDown.Click
        If dgvEvents.RowCount = 0 Then Exit Sub
        Dim intRow As Integer
        Dim intPageRows As Integer
        intRow = dgvEvents.FirstDisplayedScrollingRowIndex
        intPageRows = dgvEvents.Height / dgvEvents.RowTemplate.Height - 1
        intRow += intPageRows
        If intRow > (dgvEvents.Rows.Count - 1) Then intRow = dgvEvents.Rows.Count - 1
        dgvEvents.FirstDisplayedScrollingRowIndex = intRow
    End Sub
    Private Sub frmEvent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In windowed mode the Test button is shown so that a sample entry can be logged by hand.
        If FlagFullScreen = True Then
            If Opt.Options.DisplayMouse = False Then Cursor.Hide()
            FullScreen(Me)
        Else
            btnTest.Visible = True
        End If

    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        dgvEvents.Rows.Clear()
    End Sub

    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        Call Evt("Test", "frmEvent", "Test event - User pressed Test button")
    End Sub
End Class
