''' <summary>
''' Barcode Test from Utilities: lists each barcode as the screens receive it from frmNet
''' (scanner or typed keys, with duplicates allowed while it is open); Done goes back to the card
''' screen.
''' </summary>
Public Class FrmBarcode

    Private Entry As String = ""

    Public Sub Start()
        Opt.Options.GetForm(Me)
        Entry = ""
        lstScans.Items.Clear()
        ' Keeps a wedge scanner's Enter away from the Done button.
        ActiveControl = lstScans
        frmNet.BarcodeDupesOkay = True
        frmNet.BarcodeReset()
        tmrBarcode.Enabled = True
    End Sub

    Private Sub BtnDone_Click(sender As Object, e As EventArgs) Handles btnDone.Click
        tmrBarcode.Enabled = False
        frmNet.BarcodeDupesOkay = False
        Opt.Options.SaveForm(Me)
        frmCard.Start()
        frmCard.Show()
        Me.Hide()
        frmCard.Show()
    End Sub

    Private Sub TmrBarcode_Tick(sender As Object, e As EventArgs) Handles tmrBarcode.Tick
        Dim bar As String = frmNet.BarCodeRead()
        If bar <> "" Then
            lstScans.Items.Insert(0, Format(Now, "HH:mm:ss") & "   " & bar)
        End If
    End Sub

    ''' <summary>
    ''' Typed keys and keyboard-wedge scanners: Enter hands the entry to frmNet like a scan.
    ''' </summary>
    Private Sub FrmBarcode_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If Entry <> "" Then frmNet.InsertBarcode(Entry)
                Entry = ""
            Case Keys.Back
                If Len(Entry) > 0 Then Entry = Mid(Entry, 1, Len(Entry) - 1)
            Case Keys.NumPad0 To Keys.NumPad9 : Entry &= Chr(e.KeyValue - 48)
            Case Else
                Entry &= frmNet.RemoveNonPrintable(Chr(e.KeyValue))
        End Select
        e.Handled = True
        e.SuppressKeyPress = True
    End Sub

    Private Sub FrmBarcode_Load(sender As Object, e As EventArgs) Handles Me.Load
        If FlagFullScreen Then
            If Not Opt.Options.DisplayMouse Then
                System.Windows.Forms.Cursor.Hide()
            End If
            FullScreen(Me)
        End If
    End Sub
End Class
