' Prints a one-page hold ticket for an item on a background thread. PrintHold copies the ticket
' details into module fields and starts a thread that runs PrintHoldTicket_NewThread, which prints
' to the default printer and sends the page to Pd_PrintPage. Pd_PrintPage lays out the text from
' top to bottom by advancing the shared yPos. InsertLogo then reads and advances that same yPos to
' place the logo below the text. Because the details live in module fields, one ticket's page must
' be drawn before the next ticket's values are stored.
Imports System.Drawing.Printing

Module PrintHoldTicket
    ''' <summary>
    ''' Vertical drawing position shared by Pd_PrintPage and InsertLogo; Pd_PrintPage resets it to
    ''' zero at the top of each page.
    ''' </summary>
    Dim yPos As Single = 0
    Dim printFont As Font
    Dim streamToPrint As System.IO.StreamReader
    Dim _HoldFor As String
    Dim _Email As String
    Dim _Phone As String
    Dim _Destination As String
    Dim _Title As String
    Dim thread1 As Threading.Thread

    ''' <summary>
    ''' The page handler reads these module fields rather than parameters, so they must all be set
    ''' before the thread starts, and only once the previous ticket's thread has drawn its page.
    ''' </summary>
    Public Sub PrintHold(ByVal HoldFor As String, ByVal Email As String, ByVal Phone As String, ByVal Destination As String, ByVal Title As String)
        If thread1 IsNot Nothing Then thread1.Join()
        _HoldFor = HoldFor
        _Email = Email
        _Phone = Phone
        _Destination = Destination
        _Title = Title
        thread1 = New Threading.Thread(AddressOf PrintHoldTicket_NewThread)
        thread1.Start()
    End Sub

    ''' <summary>
    ''' No printer name is set, so the job goes to the default printer, and StandardPrintController
    ''' prints without a progress dialog. Any failure while printing is shown in a message box from
    ''' this worker thread and never reaches the caller of PrintHold.
    ''' </summary>
    Public Sub PrintHoldTicket_NewThread()

        Try
            Dim pd As New System.Drawing.Printing.PrintDocument
            pd.PrintController = New System.Drawing.Printing.StandardPrintController
            AddHandler pd.PrintPage, AddressOf Pd_PrintPage
            pd.Print()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub Pd_PrintPage(ByVal sender As Object, _
          ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim xPos As Single = 0.0
        Dim printText As String

        yPos = 0.0

        ' Are we not waiting -- we don't generally print waiting for
        If UCase(Trim(Opt.Options.Checkin_HoldMatch)) = UCase(Trim(_Destination)) Then
            printText = "Waiting at "
        Else
            printText = "Send to "
        End If
        printText = printText & _Destination

        printFont = New Font("Arial", 16)

        If Not printText = "" Then
            ev.Graphics.DrawString(printText, printFont, Brushes.Black,
                                   xPos, yPos, New StringFormat)
            ' Each drawn line moves yPos down by the font's line height at the page's resolution,
            ' and the half line added after each block leaves a gap before the next one.
            yPos += printFont.GetHeight(ev.Graphics)
        End If

        yPos += printFont.GetHeight(ev.Graphics) / 2

        ' Print a second Heading
        printText = "As of " & Now.ToString("MMMM dd, yyyy")

        printFont = New Font("Arial", 16)

        If Not printText = "" Then
            ev.Graphics.DrawString(printText, printFont, Brushes.Black,
                                   xPos, yPos, New StringFormat)
            yPos += printFont.GetHeight(ev.Graphics)
        End If

        yPos += printFont.GetHeight(ev.Graphics) / 2

        ' Write Header if not empty
        printFont = New Font("Arial", 12)
        printText = "Please HOLD this item for"

        If Not printText = "" Then
            ev.Graphics.DrawString(printText, printFont, Brushes.Black,
                                   xPos, yPos, New StringFormat)
            yPos += printFont.GetHeight(ev.Graphics)
        End If

        yPos += printFont.GetHeight(ev.Graphics) / 2

        ' Write User's Name
        printText = _HoldFor

        printFont = New Font("Arial", 16)

        If Not printText = "" Then
            ev.Graphics.DrawString(printText, printFont, Brushes.Black,
                                   xPos, yPos, New StringFormat)
            yPos += printFont.GetHeight(ev.Graphics)
        End If

        ' Write Phone if requested
        printText = _Phone

        ' Phone and email share this 10-point font. An empty value is skipped without leaving a
        ' blank line.
        printFont = New Font("Arial", 10)

        If Not printText = "" Then
            ev.Graphics.DrawString(printText, printFont, Brushes.Black,
                                   xPos, yPos, New StringFormat)
            yPos += printFont.GetHeight(ev.Graphics)
        End If

        ' Write Email if requested
        printText = _Email

        If Not printText = "" Then
            ev.Graphics.DrawString(printText, printFont, Brushes.Black,
                                   xPos, yPos, New StringFormat)
            yPos += printFont.GetHeight(ev.Graphics)
        End If
        ' A full blank line separates the contact details from the title.
        yPos += printFont.GetHeight(ev.Graphics)

        ' Write TITLE if requested
        printText = "Title: " & _Title

        ' The "Title: " prefix makes this condition always true, so the title line is drawn even
        ' when the title itself is empty.
        If Not printText = "" Then
            ev.Graphics.DrawString(printText, printFont, Brushes.Black,
                                   xPos, yPos, New StringFormat)
            yPos += printFont.GetHeight(ev.Graphics)
        End If

        yPos += printFont.GetHeight(ev.Graphics)

        printFont = New Font("Arial", 10)

        ' Bottom Print
        Dim i As Integer = 0
        ' Loop Until is tested after the body, so i runs from 1 to 11 and yPos drops by eleven
        ' 10-point lines of blank space before the bottom messages.
        Do
            yPos += printFont.GetHeight(ev.Graphics)
            i += 1
        Loop Until i > 10

        printFont.Dispose()


        ' Print Bottom
        printFont = New Font("Arial", 10)


        printText = Opt.Options.ReceiptMsgBot1_CI & Opt.Options.ReceiptMsgBot2_CI &
            Opt.Options.ReceiptMsgBot3_CI & Opt.Options.ReceiptMsgBot4_CI

        ' When the four check-in bottom messages together are empty or whitespace, a single "." is
        ' drawn in their place. A non-empty combination gets one blank line first instead. A
        ' whitespace-only combination takes both branches.
        If Trim(printText) = "" Then
            ev.Graphics.DrawString(".", printFont, Brushes.Black,
                                   xPos, yPos, New StringFormat)
            yPos += printFont.GetHeight(ev.Graphics)
        End If
        If Not printText = "" Then
            yPos += printFont.GetHeight(ev.Graphics)
        End If

        printText = Opt.Options.ReceiptMsgBot1_CI

        If Not printText = "" Then
            ev.Graphics.DrawString(printText, printFont, Brushes.Black,
                                   xPos, yPos, New StringFormat)
            yPos += printFont.GetHeight(ev.Graphics)
        End If

        printText = Opt.Options.ReceiptMsgBot2_CI

        If Not printText = "" Then
            ev.Graphics.DrawString(printText, printFont, Brushes.Black,
                                   xPos, yPos, New StringFormat)
            yPos += printFont.GetHeight(ev.Graphics)
        End If

        printText = Opt.Options.ReceiptMsgBot3_CI

        If Not printText = "" Then
            ev.Graphics.DrawString(printText, printFont, Brushes.Black,
                                   xPos, yPos, New StringFormat)
            yPos += printFont.GetHeight(ev.Graphics)
        End If

        printText = Opt.Options.ReceiptMsgBot4_CI

        If Not printText = "" Then
            ev.Graphics.DrawString(printText, printFont, Brushes.Black,
                                   xPos, yPos, New StringFormat)
            yPos += printFont.GetHeight(ev.Graphics)
        End If

        ' These other bottom messages are not drawn here. They only add one line of spacing when
        ' any of them is non-empty.
        printText = Opt.Options.ReceiptMsgBot1 & Opt.Options.ReceiptMsgBot2 &
            Opt.Options.ReceiptMsgBot3 & Opt.Options.ReceiptMsgBot4

        If Not printText = "" Then
            yPos += printFont.GetHeight(ev.Graphics)
        End If
        yPos += printFont.GetHeight(ev.Graphics)


        ' The closing "." is drawn at the final position in every case, before any logo.
        ev.Graphics.DrawString(".", printFont, Brushes.Black,
                               xPos, yPos, New StringFormat)


        ' Are we showing the logo on this receipt?
        If Opt.Options.ReceiptLogoPos_CI = Opt.Options.LogoPosition.Bottom Then
            InsertLogo(ev)
        End If

        ' The whole ticket is always a single page.
        ev.HasMorePages = False

    End Sub

    ''' <summary>
    ''' Draws the logo file at the current yPos when logos are enabled for receipts. The image is
    ''' scaled to a fixed width of 280 with its aspect ratio kept, and yPos then advances by the
    ''' scaled height. Any failure to load or draw the file is swallowed, so the ticket still prints
    ''' without the logo.
    ''' </summary>
    Private Sub InsertLogo(ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim iDestRec As Rectangle
        Dim iImage As Image

        '  LOGO     
        Dim iFileName As String
        iFileName = MediaFolder & "logo.jpg"

        ' Is Logo Enabled for Receipts?
        If Opt.Options.ReceiptLogo Then

            ' This is ugly, but seems to work in the GalviRio Modules
            ' I don't have big hopes for the printing part, but if it can get called from kiosk, we are fine.
            Try
                iImage = New Bitmap(iFileName)
                Dim iSrcRec As New Rectangle(0, 0, iImage.Width, iImage.Height)
                ' adjust width of image for receipt width
                ' adjust based on receipt size 280 for 80mm
                ' 204 for 72mm, apparently could need to be raised

                Dim iNewWidth As Integer = 280
                Dim iNewHeight As Integer
                ' Example: a 560 by 200 image gives (280 / 560) * 200 = 100. The division yields a
                ' Double, which is rounded when stored in the Integer.
                iNewHeight = (iNewWidth / iImage.Width) * iImage.Height

                iDestRec = New Rectangle(0, CInt(yPos), iNewWidth, iNewHeight)

                ev.Graphics.DrawImage(iImage, iDestRec, iSrcRec, GraphicsUnit.Pixel)

                yPos += iNewHeight

            Catch ex As Exception
            End Try
        End If

    End Sub


End Module
