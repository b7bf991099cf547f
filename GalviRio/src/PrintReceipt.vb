' Prints a patron checkout receipt through a PrintDocument whose PrintPage handler runs once per
' page. Module-level state carries progress between those calls. CurrentItem counts the items
' already printed and is reset to zero before each job, so the header prints only while it is
' still zero and the footer only once every item is done. Each page lists at most ITEMS_PER_PAGE
' items, drawing lines top to bottom by advancing yPos one font height at a time, and HasMorePages
' asks for another call while items remain. InsertLogo and Trimdate are helpers that the page
' handler calls.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Threading
Imports System.Drawing.Printing
Imports System.IO
Imports System.Drawing

Module PrintReceipt
    ''' <summary>
    ''' Replaced by a new Font for each item and disposed at the end of that item's block, so every
    ''' later section creates its own.
    ''' </summary>
    Private printFont As Font
    Private BoldFont As Font
    Private ReadOnly streamToPrint As StreamReader
    ''' <summary>
    ''' Whole counts held as Single; CurrentItem is converted with CInt to index the receipt item
    ''' arrays.
    ''' </summary>
    Dim CurrentItem As Single = 0.0!
    Dim ItemsOnThisPage As Single = 0.0!
    ''' <summary>
    ''' Vertical position of the next line on the current page; InsertLogo reads and advances it
    ''' too, so text that follows the logo starts below the image.
    ''' </summary>
    Dim yPos As Single = 0.0!
    Dim xPos As Single = 0.0!
    ''' <summary>
    ''' For example, 23 items print as 10, 10 and 3 over three pages.
    ''' </summary>
    Const ITEMS_PER_PAGE As Integer = 10
    ''' <summary>
    ''' Set again for each printed item, so only the last item's due-date text decides whether the
    ''' footer note appears.
    ''' </summary>
    Dim Offline As Boolean = False

    ''' <summary>
    ''' Entry point for a worker thread. It resets CurrentItem so a new job starts with the header,
    ''' then prints synchronously: Print raises PrintPage repeatedly until the handler sets
    ''' HasMorePages to False. Any exception is shown in a message box rather than left unhandled on
    ''' the thread.
    ''' </summary>
    Public Sub PrintReceipt_NewThread()  ' used in thread invocation
        Try
            CurrentItem = 0.0!
            Dim pd As New Printing.PrintDocument
            pd.PrintController = New Printing.StandardPrintController ' supress modal print progress window
            AddHandler pd.PrintPage, New PrintPageEventHandler(AddressOf Pd_PrintPage)
            pd.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Called by PrintDocument once per page. The per-page counter and yPos restart at the top, and
    ''' leftMargin is 0, so text starts at the printable area's left edge rather than at
    ''' MarginBounds.
    ''' </summary>
    Private Sub Pd_PrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        ItemsOnThisPage = 0
        Dim leftMargin, topMargin, rightMargin As Single
        leftMargin = 0.0!
        topMargin = ev.MarginBounds.Top
        yPos = 0.0!
        rightMargin = ev.MarginBounds.Width
        Dim s As String
        If CurrentItem = 0.0! Then ' first page print a header
            ' With the logo set to the top, it is drawn first at yPos 0 and pushes the header
            ' lines down by its height.
            If GalviRio.Opt.Options.ReceiptLogoPos = Opt.Options.LogoPosition.Top Then
                InsertLogo(ev)   ' add bitmap logo to print doc ?
            End If
            printFont = New Font("Arial", 10)
            BoldFont = New Font("Arial", 10, FontStyle.Bold)  ' patron ID font
            s = GalviRio.Opt.Options.ReceiptMsgTop1
            ' Each of the five header lines is drawn only when non-empty, so unused lines take no
            ' vertical space.
            If s <> "" Then
                ev.Graphics.DrawString(s, printFont, Brushes.Black, _
                       leftMargin, yPos, New StringFormat())
                yPos = yPos + printFont.GetHeight(ev.Graphics)
            End If

            s = GalviRio.Opt.Options.ReceiptMsgTop2
            If s <> "" Then
                ev.Graphics.DrawString(s, printFont, Brushes.Black, _
                       leftMargin, yPos, New StringFormat())
                yPos = yPos + printFont.GetHeight(ev.Graphics)
            End If

            s = Opt.Options.ReceiptMsgTop3
            If s <> "" Then
                ev.Graphics.DrawString(s, printFont, Brushes.Black, _
                       leftMargin, yPos, New StringFormat())
                yPos = yPos + printFont.GetHeight(ev.Graphics)
            End If

            s = GalviRio.Opt.Options.ReceiptMsgTop4
            If s <> "" Then
                ev.Graphics.DrawString(s, printFont, Brushes.Black, _
                       leftMargin, yPos, New StringFormat())
                yPos = yPos + printFont.GetHeight(ev.Graphics)
            End If

            s = GalviRio.Opt.Options.ReceiptMsgTop5
            If s <> "" Then
                ev.Graphics.DrawString(s, printFont, Brushes.Black, _
                       leftMargin, yPos, New StringFormat())
                yPos = yPos + printFont.GetHeight(ev.Graphics)
            End If
            ' The blank separator is added only when at least one header line printed, tested by
            ' concatenating all five.
            s = Opt.Options.ReceiptMsgTop1 + Opt.Options.ReceiptMsgTop2 + Opt.Options.ReceiptMsgTop3 + Opt.Options.ReceiptMsgTop4 + Opt.Options.ReceiptMsgTop5
            If s <> "" Then
                ' blank line between header lines 
                yPos = yPos + printFont.GetHeight(ev.Graphics)
            End If
            If GalviRio.Opt.Options.ReceiptShowName Then
                s = ReceiptPatronName
                ev.Graphics.DrawString(s, printFont, Brushes.Black, _
                        leftMargin, yPos, New StringFormat())
                yPos = yPos + printFont.GetHeight(ev.Graphics)
            End If
            If GalviRio.Opt.Options.ReceiptShowCardNo Then
                ' Masks the card number as ten asterisks followed by its last four characters, so
                ' an ID ending 1234 prints as **********1234; an ID shorter than four characters
                ' appears whole after the asterisks.
                Dim pid As String = "**********"
                pid = pid & Right$(ReceiptPatronID, 4)
                s = "Card No: " & pid
                ev.Graphics.DrawString(s, printFont, Brushes.Black, _
                        leftMargin, yPos, New StringFormat())
                yPos = yPos + printFont.GetHeight(ev.Graphics)
            End If

            ' The pattern gives an abbreviated weekday, a two-digit year and a 12-hour time with
            ' an AM/PM marker.
            s = "Today's Date: " & Format(Now, "ddd MM/dd/yy hh:mm tt")
            ev.Graphics.DrawString(s, printFont, Brushes.Black, _
                        leftMargin, yPos, New StringFormat())
            yPos = yPos + printFont.GetHeight(ev.Graphics)
        End If

        ' Resumes from CurrentItem. Each item takes four line heights: a blank line, the title,
        ' the ID with its due date, and the type.
        While CurrentItem <= ReceiptItemCount - 1
            ' New fonts are needed on every pass because printFont is disposed at the end of the
            ' previous item.
            printFont = New Font("Arial", 10)
            BoldFont = New Font("Arial", 10, FontStyle.Bold)  ' patron ID font
            yPos = yPos + printFont.GetHeight(ev.Graphics)
            s = ReceiptItemTitle(CInt(CurrentItem))
            ev.Graphics.DrawString(s, printFont, Brushes.Black, _
                        leftMargin, yPos, New StringFormat())
            yPos = yPos + printFont.GetHeight(ev.Graphics)
            s = ReceiptItemID(CInt(CurrentItem)) & "   Due:"
            ' The due date goes on this same line in bold, at an x offset equal to the measured
            ' rendered width of the ID and label.
            ev.Graphics.DrawString(s, printFont, Brushes.Black, _
                        leftMargin, yPos, New StringFormat())
            ' compute offset for due date location
            xPos = leftMargin + ev.Graphics.MeasureString(s, printFont).Width
            ' Trimdate turns a parseable date into MM/dd/yyyy and passes any other text through
            ' unchanged; text containing UNAVAILABLE in any letter case sets Offline.
            s = Trimdate(ReceiptDueDate(CInt(CurrentItem)))
            Offline = (s.ToUpper.Contains("UNAVAILABLE"))
            ev.Graphics.DrawString(s, BoldFont, Brushes.Black, _
                        xPos, yPos, New StringFormat())
            yPos = yPos + printFont.GetHeight(ev.Graphics)
            s = ReceiptItemType(CInt(CurrentItem))
            ev.Graphics.DrawString(s, printFont, Brushes.Black, _
                        leftMargin, yPos, New StringFormat())
            yPos = yPos + printFont.GetHeight(ev.Graphics)
            printFont.Dispose()

            CurrentItem = CurrentItem + 1
            ItemsOnThisPage = ItemsOnThisPage + 1
            ' Stopping here leaves CurrentItem at the next unprinted item, so the following
            ' PrintPage call picks up there.
            If ItemsOnThisPage >= ITEMS_PER_PAGE Then
                Exit While
            End If
        End While    ' list the items on this page

        ' is this last item
        If CurrentItem > ReceiptItemCount - 1 Then

            ' Runs only on the page that printed the last item; with zero items, the loop is
            ' skipped and header and footer share one page.
            printFont = New Font("Arial", 10)
            yPos = yPos + printFont.GetHeight(ev.Graphics)
            ' The "0" format prints the count as a whole number.
            s = "Total = " + Format(ReceiptItemCount, "0") + " items checked out."
            ev.Graphics.DrawString(s, printFont, Brushes.Black, _
                       leftMargin, yPos, New StringFormat())
            yPos = yPos + printFont.GetHeight(ev.Graphics)
            ev.Graphics.DrawString(".", printFont, Brushes.Black, _
                      leftMargin, yPos, New StringFormat())
            ' The extra note depends only on the last printed item's due-date text.
            If Offline Then
                s = "*DVDs due= Feb 14, other items due Feb 28"
                ev.Graphics.DrawString(s, printFont, Brushes.Black, _
                           leftMargin, yPos, New StringFormat())
                yPos = yPos + printFont.GetHeight(ev.Graphics)
            End If
            printFont = New Font("Arial", 10)
            ' As in the header, a blank line precedes the footer messages only when at least one
            ' of the five is non-empty.
            s = Opt.Options.ReceiptMsgBot1 + Opt.Options.ReceiptMsgBot2 + Opt.Options.ReceiptMsgBot3 + Opt.Options.ReceiptMsgBot4 + Opt.Options.ReceiptMsgBot5
            If s <> "" Then ' blank line between header lines
                yPos = yPos + printFont.GetHeight(ev.Graphics)
            End If

            s = GalviRio.Opt.Options.ReceiptMsgBot1
            If s <> "" Then
                ev.Graphics.DrawString(s, printFont, Brushes.Black, _
                       leftMargin, yPos, New StringFormat())
                yPos = yPos + printFont.GetHeight(ev.Graphics)
            End If

            s = GalviRio.Opt.Options.ReceiptMsgBot2
            If s <> "" Then
                ev.Graphics.DrawString(s, printFont, Brushes.Black, _
                       leftMargin, yPos, New StringFormat())
                yPos = yPos + printFont.GetHeight(ev.Graphics)
            End If

            s = GalviRio.Opt.Options.ReceiptMsgBot3
            If s <> "" Then
                ev.Graphics.DrawString(s, printFont, Brushes.Black, _
                       leftMargin, yPos, New StringFormat())
                yPos = yPos + printFont.GetHeight(ev.Graphics)
            End If

            s = GalviRio.Opt.Options.ReceiptMsgBot4
            If s <> "" Then
                ev.Graphics.DrawString(s, printFont, Brushes.Black, _
                       leftMargin, yPos, New StringFormat())
                yPos = yPos + printFont.GetHeight(ev.Graphics)
            End If

            s = GalviRio.Opt.Options.ReceiptMsgBot5
            If s <> "" Then
                ev.Graphics.DrawString(s, printFont, Brushes.Black, _
                       leftMargin, yPos, New StringFormat())
                yPos = yPos + printFont.GetHeight(ev.Graphics)
            End If

            s = GalviRio.Opt.Options.ReceiptMsgBot1 + GalviRio.Opt.Options.ReceiptMsgBot2 + GalviRio.Opt.Options.ReceiptMsgBot3 + GalviRio.Opt.Options.ReceiptMsgBot4 + GalviRio.Opt.Options.ReceiptMsgBot5
            If s <> "" Then  ' blank line last item
                yPos = yPos + printFont.GetHeight(ev.Graphics)
            End If
            yPos = yPos + printFont.GetHeight(ev.Graphics)
            ev.Graphics.DrawString(".", printFont, Brushes.Black, _
                      leftMargin, yPos, New StringFormat())

            ' A bottom logo is drawn after the footer messages at the current yPos.
            If GalviRio.Opt.Options.ReceiptLogoPos = Opt.Options.LogoPosition.Bottom Then
                InsertLogo(ev)   ' add bitmap logo to print doc ?
            End If

            ' Extends the printed output by three more line heights after the last text.
            For i As Integer = 1 To 3
                yPos = yPos + printFont.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(".", printFont, Brushes.Black, _
                         leftMargin, yPos, New StringFormat())

            Next
        End If

        ' If more lines exist, print another page.

        If CurrentItem <= ReceiptItemCount - 1 Then
            ' Makes PrintDocument call this handler again for the next page while items remain.
            ev.HasMorePages = True
        Else
            ev.HasMorePages = False
        End If
    End Sub

    ''' <summary>
    ''' Draws logo.jpg from MediaFolder when the receipt logo option is on. It is scaled to 280
    ''' units wide, with the height keeping the aspect ratio, so a 560x200 image becomes 280x100. A
    ''' failure to load or draw is swallowed and leaves yPos unchanged, so the receipt prints
    ''' without the logo.
    ''' </summary>
    Private Sub InsertLogo(ev As PrintPageEventArgs)
        Dim bmp As Image
        Dim bmppath As String
        bmppath = MediaFolder & "logo.jpg"
        ' insert the bitmap located in the MediaFolder
        If GalviRio.Opt.Options.ReceiptLogo Then
            Try
                bmp = New Bitmap(bmppath)
                Dim SrceRect As New Rectangle(0, 0, bmp.Width, bmp.Height)
                Dim width As Integer = 280
                ' The / operator does floating-point division, so the ratio is not truncated
                ' before being multiplied by the height.
                Dim height As Integer = CInt(width / bmp.Width * bmp.Height)
                Dim DestRect As New Rectangle(0, CInt(yPos), width, height)
                ev.Graphics.DrawImage(bmp, DestRect, SrceRect, GraphicsUnit.Pixel)
                yPos = yPos + height
            Catch ex As Exception
                REM Error but don't care
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns MM/dd/yyyy when Date.TryParse accepts the text under the current culture, which also
    ''' drops any time part; otherwise the input is returned unchanged.
    ''' </summary>
    Private Function Trimdate(dt As String) As String
        Dim tmp As Date
        tmp = New Date
        If Date.TryParse(dt, tmp) Then
            Trimdate = Format(tmp, "MM/dd/yyyy")
        Else
            Trimdate = dt
        End If
    End Function

End Module
