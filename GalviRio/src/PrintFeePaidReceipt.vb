' Renders a patron's receipt from the shared list sip.item.item.currentitemlist and the receipt
' settings in Opt, either on a printer through a PrintDocument or as a plain-text email.
' PrintReceipt_NewThread resets the module-level counters and starts printing. Pd_PrintPage is
' then raised once per page and resumes from CurrentItem, drawing the header only on the first
' page and the footer only after the last item. Vertical position is kept in the module field
' yPos, which InsertLogo also advances so that text continues below the image. Trimdate normalizes
' due dates for both outputs, and EmailReceipt builds its own text without touching the print
' state.
Imports System.Drawing.Printing

Module PrintFeePaidReceipt
	''' <summary>
	''' Fonts are recreated for each item and disposed at the end of that item, so they are only
	''' valid inside a single pass of the item loop.
	''' </summary>
	Dim printFont As Font
	Dim BoldFont As Font
	Dim streamToPrint As IO.StreamReader
	''' <summary>
	''' Fixed x coordinate that right-aligned prices are measured back from; it does not depend on
	''' the page's MarginBounds.
	''' </summary>
	Const RightMargin As Integer = 270
	Dim CurrentItem As Integer = 0
	''' <summary>
	''' Pagination limit, for example 23 items print as pages of 10, 10 and 3, with the footer on
	''' the third page.
	''' </summary>
	Const ITEMS_PER_PAGE As Integer = 10
	Dim ItemsOnThisPage As Single = 0
	''' <summary>
	''' Shared with InsertLogo and reset to 0 at the start of each page, so every page starts
	''' drawing at the top edge.
	''' </summary>
	Dim yPos As Single = 0
	Dim Xpos As Integer = 0
	Dim ItemsCheckedOut As Integer = 0

	''' <summary>
	''' Calls straight through to the print routine; no separate thread is started here.
	''' </summary>
	Sub PrintReceipt()
		PrintReceipt_NewThread()
	End Sub

	Sub PrintReceipt_NewThread(
	 )

		' These module fields keep their values between receipts, so they must be reset before
		' Print, or Pd_PrintPage would skip the header and start mid-list.
		CurrentItem = 0
		ItemsCheckedOut = 0
		' Declare and define a print document.
		Dim myPrintDocument As New PrintDocument()
		' StandardPrintController prints without the progress dialog that PrintDocument shows by
		' default.
		myPrintDocument.PrintController = New StandardPrintController()
		AddHandler myPrintDocument.PrintPage,
		 AddressOf Pd_PrintPage
		' Print returns only after the PrintPage handler has run for every page, that is, until it
		' leaves HasMorePages False.
		myPrintDocument.Print()
	End Sub

	''' <summary>
	''' Draws one page of up to ITEMS_PER_PAGE items, picking up at CurrentItem and setting
	''' HasMorePages from what is left.
	''' </summary>
	Private Sub Pd_PrintPage(
  ByVal sender As Object,
  ByVal ev As PrintPageEventArgs
)
		ItemsOnThisPage = 0
		Dim xpos1 As Single = 0
		Dim topPos As Single = ev.MarginBounds.Top
		yPos = 0
		Dim printWidth As Single = ev.MarginBounds.Width

		' CurrentItem is 0 only on the first page, so the logo, header messages, name, card number
		' and date appear once per receipt.
		If CurrentItem = 0 Then
			'======================================
			' top lines for each receipt
			'======================================
			If Opt.ReceiptLogoPos = Opt.LogoPosition.Top Then
				InsertLogo(ev)
			End If
			printFont = New Font("Arial", 10)
			BoldFont = New Font("Arial", 10, FontStyle.Bold)


			' Each header line is drawn and advances yPos only when it is non-empty, so blank
			' settings leave no gap.
			Dim msg As String = $"{Opt.ReceiptMsgTop1}"
			If msg <> "" Then
				ev.Graphics.DrawString(msg, printFont, Brushes.Black, xpos1, yPos,
				 New StringFormat())
				yPos += printFont.GetHeight(ev.Graphics)
			End If
			msg = $"{Opt.ReceiptMsgTop2}"
			If msg <> "" Then
				ev.Graphics.DrawString(msg, printFont, Brushes.Black, xpos1, yPos,
				 New StringFormat())
				yPos += printFont.GetHeight(ev.Graphics)
			End If
			msg = $"{Opt.ReceiptMsgTop3}"
			If msg <> "" Then
				ev.Graphics.DrawString(msg, printFont, Brushes.Black, xpos1, yPos,
				 New StringFormat())
				yPos += printFont.GetHeight(ev.Graphics)
			End If
			msg = $"{Opt.ReceiptMsgTop4}"
			If msg <> "" Then
				ev.Graphics.DrawString(msg, printFont, Brushes.Black, xpos1, yPos,
				 New StringFormat())
				yPos += printFont.GetHeight(ev.Graphics)
			End If
			msg = $"{Opt.ReceiptMsgTop5}"
			If msg <> "" Then
				ev.Graphics.DrawString(msg, printFont, Brushes.Black, xpos1, yPos,
				 New StringFormat())
				yPos += printFont.GetHeight(ev.Graphics)
			End If
			msg = $"{Opt.ReceiptMsgTop6}"
			If msg <> "" Then
				ev.Graphics.DrawString(msg, printFont, Brushes.Black, xpos1, yPos,
				 New StringFormat())
				yPos += printFont.GetHeight(ev.Graphics)
			End If
			' The concatenation is empty only when all six messages are empty, so the extra blank
			' line follows the header only if at least one line was printed.
			msg = $"{Opt.ReceiptMsgTop1 + Opt.ReceiptMsgTop2 + Opt.ReceiptMsgTop3 + Opt.ReceiptMsgTop4 + Opt.ReceiptMsgTop5 + Opt.ReceiptMsgTop6}"
			If msg <> "" Then
				' add blank line
				yPos += printFont.GetHeight(ev.Graphics)
			End If
			If Opt.ReceiptShowName Then
				'======================================
				' username
				'======================================
				msg = $"{Patron.Name}"
				ev.Graphics.DrawString(msg, printFont, Brushes.Black, xpos1, yPos,
				 New StringFormat())
				yPos += printFont.GetHeight(ev.Graphics)
			End If
			If Opt.ReceiptShowCardNo Then
				'======================================
				' library card
				'======================================
				msg = "Library Card: " & Patron.ID
				ev.Graphics.DrawString(msg, printFont, Brushes.Black, xpos1, yPos,
				 New StringFormat())
				yPos += printFont.GetHeight(ev.Graphics)
			End If

			'======================================
			' date
			'======================================
			msg = "Today's Date: " & Format(Now, "ddd MM/dd/yy hh:mm tt")
			ev.Graphics.DrawString(msg, printFont, Brushes.Black, xpos1, yPos,
			 New StringFormat())
			yPos += printFont.GetHeight(ev.Graphics)

		End If

		' add blank line
		yPos += 10

		' The exit test comes before any item is read, so an empty list still yields one page with
		' a header and footer.
		Do
			If CurrentItem > sip.item.item.currentitemlist.Count - 1 Then
				Exit Do
			End If
			printFont = New Font("Arial", 10)
			BoldFont = New Font("Arial", 10, FontStyle.Bold)

			' print info for each item

			Dim itm As sip.item.item.Sip2item = sip.item.item.currentitemlist.Item(CurrentItem)

			' Uppercasing makes the id codes match regardless of case; any unlisted id falls to
			' Case Else and is treated as a checked-out item.
			Select Case (itm.id.ToUpper)
				Case "BV", "PMC", "OT"

					' print fee data

					Dim msg As String = "$ " & itm.price
					' Xpos is an Integer, so the Single width is rounded. For example, with a
					' price text 50 wide, the amount starts at 270 - 50 = 220, and a title 120
					' wide then starts at 100, ending where the amount begins.
					Dim stringSize = ev.Graphics.MeasureString(msg & " ", BoldFont)
					Xpos = RightMargin - stringSize.Width
					ev.Graphics.DrawString(msg, BoldFont, Brushes.Black, Xpos, yPos,
					New StringFormat())

					msg = itm.title
					stringSize = ev.Graphics.MeasureString(msg & " ", printFont)
					Xpos -= stringSize.Width
					ev.Graphics.DrawString(msg, printFont, Brushes.Black, Xpos, yPos,
					New StringFormat())

					yPos += printFont.GetHeight(ev.Graphics)

				Case "CC"
					' display credit card payment data
					Dim msg As String = "$ " & itm.price
					Dim stringSize = ev.Graphics.MeasureString(msg & " ", BoldFont)
					Xpos = RightMargin - stringSize.Width
					ev.Graphics.DrawString(msg, BoldFont, Brushes.Black, Xpos, yPos,
					New StringFormat())

					msg = itm.title
					' Unlike fee rows, the payment title and the message and properties lines
					' below it are indented 40 from the left edge.
					Xpos = xpos1 + 40
					ev.Graphics.DrawString(msg, printFont, Brushes.Black, Xpos, yPos,
					New StringFormat())
					yPos += printFont.GetHeight(ev.Graphics)

					' print message
					msg = itm.message
					ev.Graphics.DrawString(msg, printFont, Brushes.Black, Xpos, yPos,
					New StringFormat())
					yPos += printFont.GetHeight(ev.Graphics)

					' print properties
					msg = itm.properties
					ev.Graphics.DrawString(msg, printFont, Brushes.Black, Xpos, yPos,
					New StringFormat())

					yPos += printFont.GetHeight(ev.Graphics)


				Case Else
					' if the item is other than a charge, print the item info
					ItemsCheckedOut += 1
					Dim msg As String = itm.title
					ev.Graphics.DrawString(msg, printFont, Brushes.Black, xpos1, yPos,
					New StringFormat())
					yPos += printFont.GetHeight(ev.Graphics)

					msg = itm.id
					ev.Graphics.DrawString(msg, printFont, Brushes.Black, xpos1, yPos,
					New StringFormat())
					yPos += printFont.GetHeight(ev.Graphics)

					' print due date
					Dim ds As String
					ds = Trimdate(itm.duedate)
					msg = "Date Due: "
					ev.Graphics.DrawString(msg, printFont, Brushes.Black, xpos1, yPos,
					New StringFormat())

					' The due date value is placed just right of the "Date Due: " label by adding
					' the label's measured width.
					Xpos = xpos1
					Dim stringSize = ev.Graphics.MeasureString(msg, printFont)
					Xpos += stringSize.Width
					' For this one ComputerID value, the date is pushed 25 further right and drawn
					' in the regular font; every other machine gets bold.
					If ComputerID = "3SW9Z51" Then
						Xpos += 25
						ev.Graphics.DrawString(ds, printFont, Brushes.Black, Xpos, yPos,
					New StringFormat())
					Else
						ev.Graphics.DrawString(ds, BoldFont, Brushes.Black, Xpos, yPos,
					New StringFormat())
					End If


					' print value of item if it is not 0
					msg = itm.price
					' Val reads the leading number of the price text; empty or non-numeric text
					' gives 0, so no fee is printed.
					If Val(msg) > 0 Then
						' print price
						msg = "$ " & itm.price
						stringSize = ev.Graphics.MeasureString(msg & " ", BoldFont)
						Xpos = RightMargin - stringSize.Width
						ev.Graphics.DrawString(msg, BoldFont, Brushes.Black, Xpos, yPos,
						New StringFormat())


						' print media fee
						msg = "Media Fee"
						stringSize = ev.Graphics.MeasureString(msg & " ", printFont)
						Xpos -= stringSize.Width
						ev.Graphics.DrawString(msg, printFont, Brushes.Black, Xpos, yPos,
						New StringFormat())
					End If


					' The first advance ends the due-date line, which also holds the fee; the
					' second leaves a blank line between items.
					yPos += printFont.GetHeight(ev.Graphics)
					' add blank line
					yPos += printFont.GetHeight(ev.Graphics)


			End Select
			' Disposing here matches the New calls at the top of the loop body, one pair per item.
			printFont.Dispose()
			BoldFont.Dispose()
			CurrentItem += 1
			ItemsOnThisPage += 1
		Loop Until ItemsOnThisPage >= ITEMS_PER_PAGE

		' The footer is reached only on the page that consumed the last item.
		If CurrentItem > sip.item.item.currentitemlist.Count - 1 Then
			'======================================
			' print bottom of receipt
			'======================================
			printFont = New Font("Arial", 10)

			'add blank line
			yPos += printFont.GetHeight(ev.Graphics)

			' The total line depends on ReceiptItemCount and PaidByCard, which this module does
			' not set.
			Dim msg As String
			' print number of items and total price
			If PaidByCard = True Then
				msg = "Card Number = " & CardNumber
				ev.Graphics.DrawString(msg, printFont, Brushes.Black, xpos1, yPos,
				New StringFormat())
				yPos += printFont.GetHeight(ev.Graphics)

				msg = "Card Name = " & CardName
				ev.Graphics.DrawString(msg, printFont, Brushes.Black, xpos1, yPos,
				New StringFormat())
				yPos += printFont.GetHeight(ev.Graphics)

			End If

			If ReceiptItemCount > 0 Then

				msg = "Total = " & Format(ReceiptItemCount, "0") & " items checked out. Thank You!"
				ev.Graphics.DrawString(msg, printFont, Brushes.Black, xpos1, yPos,
			New StringFormat())
				yPos += printFont.GetHeight(ev.Graphics)

				ev.Graphics.DrawString(".", printFont, Brushes.Black, xpos1, yPos,
			New StringFormat())
			End If


			printFont = New Font("Arial", 10)

			'======================================
			' bottom lines for each receipt
			'======================================
			msg = $"{Opt.ReceiptMsgBot1 + Opt.ReceiptMsgBot2 + Opt.ReceiptMsgBot3 + Opt.ReceiptMsgBot4}"
			' This blank-line check looks only at bottom messages 1 to 4.
			If msg <> "" Then
				' add blank line
				yPos += printFont.GetHeight(ev.Graphics)
			End If

			msg = $"{Opt.ReceiptMsgBot1}"
			If msg <> "" Then
				ev.Graphics.DrawString(msg, printFont, Brushes.Black, xpos1, yPos,
				 New StringFormat())
				yPos += printFont.GetHeight(ev.Graphics)
			End If
			msg = $"{Opt.ReceiptMsgBot2}"
			If msg <> "" Then
				ev.Graphics.DrawString(msg, printFont, Brushes.Black, xpos1, yPos,
				 New StringFormat())
				yPos += printFont.GetHeight(ev.Graphics)
			End If
			msg = $"{Opt.ReceiptMsgBot3}"
			If msg <> "" Then
				ev.Graphics.DrawString(msg, printFont, Brushes.Black, xpos1, yPos,
				 New StringFormat())
				yPos += printFont.GetHeight(ev.Graphics)
			End If
			msg = $"{Opt.ReceiptMsgBot4}"
			If msg <> "" Then
				ev.Graphics.DrawString(msg, printFont, Brushes.Black, xpos1, yPos,
				 New StringFormat())
				yPos += printFont.GetHeight(ev.Graphics)
			End If
			msg = $"{Opt.ReceiptMsgBot5}"
			If msg <> "" Then
				ev.Graphics.DrawString(msg, printFont, Brushes.Black, xpos1, yPos,
				 New StringFormat())
				yPos += printFont.GetHeight(ev.Graphics)
			End If
			msg = $"{Opt.ReceiptMsgBot6}"
			If msg <> "" Then
				ev.Graphics.DrawString(msg, printFont, Brushes.Black, xpos1, yPos,
				 New StringFormat())
				yPos += printFont.GetHeight(ev.Graphics)
			End If
			msg = $"{Opt.ReceiptMsgBot1 + Opt.ReceiptMsgBot2 + Opt.ReceiptMsgBot3 + Opt.ReceiptMsgBot4 + Opt.ReceiptMsgBot5 + Opt.ReceiptMsgBot6}"
			If msg <> "" Then
				' add blank line
				yPos += printFont.GetHeight(ev.Graphics)
			End If

			' add blank line
			yPos += printFont.GetHeight(ev.Graphics)

			' Blank spacing lines in the footer each get a "." so that the line has visible
			' content.
			ev.Graphics.DrawString(".", printFont, Brushes.Black, xpos1, yPos,
			 New StringFormat())
			If Opt.ReceiptLogoPos = Opt.LogoPosition.Bottom Then
				InsertLogo(ev)
			End If

			' add blank lines
			For j = 1 To 3
				' Three more marked lines are added after the optional bottom logo.
				yPos += printFont.GetHeight(ev.Graphics)
				ev.Graphics.DrawString(".", printFont, Brushes.Black, xpos1, yPos,
			 New StringFormat())
			Next
		End If

		' Returning True makes PrintDocument raise PrintPage again, and the next call continues
		' from CurrentItem.
		If CurrentItem <= sip.item.item.currentitemlist.Count - 1 Then
			ev.HasMorePages = True
		Else
			ev.HasMorePages = False
		End If

	End Sub


	''' <summary>
	''' Draws logo.jpg from MediaFolder at the current yPos when Opt.ReceiptLogo is on. A missing or
	''' unreadable file is caught, and then nothing is drawn and yPos stays unchanged.
	''' </summary>
	Private Sub InsertLogo(ByVal ev As PrintPageEventArgs)

		Dim myImage As Image
		Dim filepath As String = $"{MediaFolder}logo.jpg"
		If Opt.ReceiptLogo Then
			Try
				myImage = New Bitmap(filepath)
				Dim imageRectangle As Object = New Rectangle(0, 0, myImage.Width, myImage.Height)
				Dim printerWidth As Integer = 280
				' The height keeps the aspect ratio at a fixed width of 280. For example, a 560 x
				' 200 image prints as 280 x 100.
				Dim printerHeight As Integer = (printerWidth / myImage.Width) * myImage.Height
				Dim printerRectangle As Object = New Rectangle(0, yPos, printerWidth, printerHeight)
				'Need to compile this program as x86 here, Did not work with x64 or Any CPU.
				Dim g As Object = ev.Graphics
				g.DrawImage(myImage, printerRectangle, imageRectangle, GraphicsUnit.Pixel)
				' Moves the text cursor below the image so that following header lines don't
				' overlap it.
				yPos += printerHeight
			Catch ex As Exception

			End Try

		End If


	End Sub

	''' <summary>
	''' Reformats a parseable date as MM/dd/yyyy; text that does not parse is returned unchanged.
	''' </summary>
	Private Function Trimdate(dt As String) As String
		Dim ret As String
		Dim ddue As DateTime = New DateTime()
		If DateTime.TryParse(dt, ddue) Then
			ret = Format(ddue, "MM/dd/yyyy")
		Else
			ret = dt
		End If
		Return ret
	End Function


	Sub EmailReceipt()
		Dim ItemCount As Integer = 0
		Dim em As String = ""

		'======================================
		' top lines for each receipt
		'======================================
		em &= $"{Opt.ReceiptMsgTop1}" & vbNewLine
		' Unlike the print path, every header and footer line is appended even when empty, and the
		' name and card number are always included regardless of the Show options.
		em &= $"{Opt.ReceiptMsgTop2}" & vbNewLine
		em &= $"{Opt.ReceiptMsgTop3}" & vbNewLine
		em &= $"{Opt.ReceiptMsgTop4}" & vbNewLine
		em &= $"{Opt.ReceiptMsgTop5}" & vbNewLine
		em &= $"{Opt.ReceiptMsgTop6}" & vbNewLine
		'======================================
		' username
		'======================================

		em &= $"{Patron.Name}" & vbNewLine
		em &= "Library Card: " & Patron.ID & vbNewLine
		em &= "Today's Date: " & Format(Now, "ddd MM/dd/yy hh:mm tt") & vbNewLine


		' Walks the same shared list as the printer, but in one pass with no paging state.
		For i = 0 To sip.item.item.currentitemlist.Count - 1

			Dim itm As sip.item.item.Sip2item = sip.item.item.currentitemlist.Item(i)

			Select Case (itm.id.ToUpper)
				Case "BV", "PMC", "OT"

					em &= itm.title & "  "
					em &= "$ " & itm.price & vbNewLine

				' Card payment rows are left out of the email body entirely.
				Case "CC"
					' do not print credit card data

				Case Else
					' if the item is other than a charge, print the item info
					ItemCount += 1
					em &= itm.title & "   "
					em &= itm.id & "  "

					' print due date
					Dim ds As String
					ds = Trimdate(itm.duedate)

					em &= "Date Due: " & ds & vbNewLine
					em &= vbNewLine
					em &= vbNewLine

			End Select
		Next

		'======================================
		' bottom lines for each receipt
		'======================================

		em &= $"{Opt.ReceiptMsgBot1}" & vbNewLine
		em &= $"{Opt.ReceiptMsgBot2}" & vbNewLine
		em &= $"{Opt.ReceiptMsgBot3}" & vbNewLine
		em &= $"{Opt.ReceiptMsgBot4}" & vbNewLine
		em &= $"{Opt.ReceiptMsgBot5}" & vbNewLine
		em &= $"{Opt.ReceiptMsgBot6}" & vbNewLine

		Try
			Dim AddressFrom As Net.Mail.MailAddress = Nothing
			' An invalid sender or patron address throws here; the outer Catch then swallows it
			' and no email is sent.
			AddressFrom = New Net.Mail.MailAddress(Opt.EmailUserName)
			Dim addressto As New Net.Mail.MailAddress(Patron.Email)

			Dim addresscc As Net.Mail.MailAddress

			Dim msg As New Net.Mail.MailMessage(AddressFrom, addressto)
			' add bcc
			If Opt.EmailBcc <> "" Then
				' A malformed Bcc address is ignored, and the message is still sent to the patron.
				Try
					addresscc = New Net.Mail.MailAddress(Opt.EmailBcc)
					msg.Bcc.Add(addresscc)
				Catch ex As Exception

				End Try
			End If
			msg.Subject = "Your Library Receipt"
			msg.Body = em

			Dim SmtpMail As New Net.Mail.SmtpClient(Opt.EmailServer)
			SmtpMail.Port = Opt.EmailPort
			' Authenticates with the same account name that is used as the From address.
			SmtpMail.Credentials = New Net.NetworkCredential(Opt.EmailUserName, Opt.EmailPassword)
			SmtpMail.DeliveryMethod = Net.Mail.SmtpDeliveryMethod.Network
			' Send blocks until the server responds; SMTP and other errors are caught and
			' discarded, so the caller gets no sign of failure.
			SmtpMail.Send(msg)
		Catch ex As Net.Mail.SmtpException

		Catch ex As Exception

		End Try

	End Sub

End Module
