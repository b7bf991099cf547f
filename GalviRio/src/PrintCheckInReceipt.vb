' Prints a check-in receipt without blocking the caller: PrintInBackground starts a thread that
' creates a PrintDocument, hooks Pd_PrintPage to its PrintPage event and calls Print. Pd_PrintPage
' lays the page out top to bottom using the shared yPos cursor. It draws the optional top
' messages, one block per returned item, a total line and the optional bottom messages. InsertLogo
' draws the logo at the current yPos and moves yPos past it, so it only works when called from
' within Pd_PrintPage.
Option Strict Off
Option Explicit On
Imports System.Drawing.Printing
Imports System.IO
Imports GalviRio.Opt

Module PrintCheckInReceipt
#Region "Print Digital Signature"
    ''' <summary>
    ''' Shared font for Pd_PrintPage, replaced with a new Arial 10 before each section.
    ''' </summary>
    Private printFont As Font
    Private streamToPrint As StreamReader

    ''' <summary>
    ''' Starts the print event on a new thread
    ''' </summary>
    Public Sub PrintInBackground()
        ' The thread is never joined, so the caller learns of failures only through the message
        ' box shown by the worker.
        Dim t As New Threading.Thread(AddressOf PrintCheckInReceipt_NewThread)
        t.Start()
    End Sub

    ''' <summary>
    ''' Begins print job. Fires off Pd_PrintPage routine
    ''' </summary>
    Sub PrintCheckInReceipt_NewThread()
        Try
            'Creates an instance of the PrintDocument object
            Dim pd As New PrintDocument
            ' StandardPrintController prints without the progress dialog that a PrintDocument
            ' shows by default.
            pd.PrintController = New StandardPrintController

            AddHandler pd.PrintPage, AddressOf Pd_PrintPage
            'Tells printer to print what is in the Pd_PrintPage event
            pd.Print()
        Catch ex As Exception
            ' Any failure while setting up or printing is reported from the worker thread and then
            ' dropped.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Vertical cursor in page units, shared by Pd_PrintPage and InsertLogo; each drawn line adds
    ''' the font's line height.
    ''' </summary>
    Dim yPos As Single = 0
    Private Sub Pd_PrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim X As Single = 0
        Dim Y As Single = ev.MarginBounds.Top
        ' Reset so that each printed page starts at the top edge.
        yPos = 0
        Dim text As String
        Dim pageWidth As Single = ev.MarginBounds.Width

        ' A top logo is drawn first so that yPos already sits below its height when the messages
        ' are drawn.
        If Options.ReceiptLogoPos_CI = Options.LogoPosition.Top Then
            InsertLogo(ev)
        End If
#Region "Top of receipt"
        printFont = New Font("Arial", 10)
        text = Options.ReceiptMsgTop1_CI
        If text <> "" Then
            ev.Graphics.DrawString(text, printFont, Brushes.Black, X, yPos, New StringFormat)
            yPos = yPos + printFont.GetHeight(ev.Graphics)
        End If

        text = Options.ReceiptMsgTop2_CI
        If text <> "" Then
            ev.Graphics.DrawString(text, printFont, Brushes.Black, X, yPos, New StringFormat)
            yPos = yPos + printFont.GetHeight(ev.Graphics)
        End If

        text = Options.ReceiptMsgTop3_CI
        If text <> "" Then
            ev.Graphics.DrawString(text, printFont, Brushes.Black, X, yPos, New StringFormat)
            yPos = yPos + printFont.GetHeight(ev.Graphics)
        End If

        text = Options.ReceiptMsgTop4_CI
        If text <> "" Then
            ev.Graphics.DrawString(text, printFont, Brushes.Black, X, yPos, New StringFormat)
            yPos = yPos + printFont.GetHeight(ev.Graphics)
        End If

        ' Joining the four messages tests whether any of them is non-empty; if so, one blank line
        ' separates them from the items.
        text = Options.ReceiptMsgTop1_CI + Options.ReceiptMsgTop2_CI + Options.ReceiptMsgTop3_CI + Options.ReceiptMsgTop4_CI
        If text <> "" Then
            yPos = yPos + printFont.GetHeight(ev.Graphics)
        End If
#End Region
#Region "Body of receipt"
        ' Each item uses four line heights: title, ID with return date, type and a blank spacer,
        ' so two items move yPos down 8 lines. A count of zero skips the loop.
        For i = 0 To ReceiptItemCount - 1
            printFont = New Font("Arial", 10)
            text = ReceiptItemTitle(i)
            ev.Graphics.DrawString(text, printFont, Brushes.Black, X, yPos, New StringFormat)
            yPos = yPos + printFont.GetHeight(ev.Graphics)

            ' The return date is today's date at print time, formatted as two-digit month, day and
            ' year.
            text = ReceiptItemID(i) & " Returned:" & Format(Now(), "MM/dd/yy")
            ev.Graphics.DrawString(text, printFont, Brushes.Black, X, yPos, New StringFormat)
            yPos = yPos + printFont.GetHeight(ev.Graphics)

            text = ReceiptItemType(i)
            ev.Graphics.DrawString(text, printFont, Brushes.Black, X, yPos, New StringFormat)
            yPos = yPos + printFont.GetHeight(ev.Graphics)

            yPos = yPos + printFont.GetHeight(ev.Graphics)
            printFont.Dispose()
        Next
#End Region

        printFont = New Font("Arial", 10)

        ' The format "0" prints the count as a plain whole number.
        text = "Total = " & Format(ReceiptItemCount, "0") & " items returned."
        ev.Graphics.DrawString(text, printFont, Brushes.Black, X, yPos, New StringFormat)
        yPos = yPos + printFont.GetHeight(ev.Graphics)
        ' The dot is drawn without advancing yPos; the bottom section moves yPos down before it
        ' draws again.
        ev.Graphics.DrawString(".", printFont, Brushes.Black, X, yPos, New StringFormat)
#Region "Bottom of receipt"
        printFont = New Font("Arial", 10)
        text = Options.ReceiptMsgBot1_CI + Options.ReceiptMsgBot2_CI + Options.ReceiptMsgBot3_CI + Options.ReceiptMsgBot4_CI

        If text <> "" Then
            yPos = yPos + printFont.GetHeight(ev.Graphics)
        End If

        text = Options.ReceiptMsgBot1_CI
        If text <> "" Then
            ev.Graphics.DrawString(text, printFont, Brushes.Black, X, yPos, New StringFormat)
            yPos = yPos + printFont.GetHeight(ev.Graphics)
        End If

        text = Options.ReceiptMsgBot2_CI
        If text <> "" Then
            ev.Graphics.DrawString(text, printFont, Brushes.Black, X, yPos, New StringFormat)
            yPos = yPos + printFont.GetHeight(ev.Graphics)
        End If

        text = Options.ReceiptMsgBot3_CI
        If text <> "" Then
            ev.Graphics.DrawString(text, printFont, Brushes.Black, X, yPos, New StringFormat)
            yPos = yPos + printFont.GetHeight(ev.Graphics)
        End If

        text = Options.ReceiptMsgBot4_CI
        If text <> "" Then
            ev.Graphics.DrawString(text, printFont, Brushes.Black, X, yPos, New StringFormat)
            yPos = yPos + printFont.GetHeight(ev.Graphics)
        End If

        text = Options.ReceiptMsgBot1 + Options.ReceiptMsgBot2 + Options.ReceiptMsgBot3 + Options.ReceiptMsgBot4
        If text <> "" Then
            yPos = yPos + printFont.GetHeight(ev.Graphics)
        End If
        ' Always leaves one line gap before the closing dot.
        yPos = yPos + printFont.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(".", printFont, Brushes.Black, X, yPos, New StringFormat)

        If Options.ReceiptLogoPos_CI = Options.LogoPosition.Bottom Then
            InsertLogo(ev)
        End If
#End Region
        ' The whole receipt fits on one page, so printing stops after this call.
        ev.HasMorePages = False
    End Sub

    Private Sub InsertLogo(ByVal ev As PrintPageEventArgs)
        Dim logoPath As String = MediaFolder & "logo.jpg"

        ' The logo is drawn only when the ReceiptLogo option is on. If the file is missing or
        ' unreadable, the error is swallowed and yPos stays unchanged.
        If Options.ReceiptLogo = True Then
            Try
                Dim Pic As Image = New Bitmap(logoPath)
                Dim srcRect As New Rectangle(0, 0, Pic.Width, Pic.Height)
                Dim newwidth As Integer = 280
                ' Width is fixed at 280 and height keeps the aspect ratio: a 560x200 image gives
                ' 280/560*200 = 100. "/" yields a Double, which Option Strict Off lets convert
                ' implicitly to Integer.
                Dim newheight As Integer = newwidth / Pic.Width * Pic.Height
                Dim destRect As New Rectangle(0, CInt(yPos), newwidth, newheight)

                ev.Graphics.DrawImage(Pic, destRect, srcRect, GraphicsUnit.Pixel)
                ' Moving past the scaled height makes following text start below the logo.
                yPos = yPos + newheight
            Catch ex As Exception

            End Try
        End If
    End Sub

#End Region


End Module
