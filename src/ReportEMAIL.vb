' Emails a fixed message to members chosen from a filtered list, optionally with one attached
' file, by sending through Outlook. SendEmails makes sure card details are loaded and runs the
' FilterEmail and FilterEmailTxt dialogs, stopping if either is cancelled. It then checks that the
' attachment exists and calls EmailFile for each ticked card. EmailFile uses the globals CardSub,
' sCrtName and EmailAddress set by that loop. It asks for per-member confirmation unless EmailAll
' is set, and increments FilesSent for each message sent.
Imports Microsoft.Office.Interop
Module ReportEMAIL
    Dim FilesSent As Int16
    Public Sub SendEmails(ByRef RptNo As String)

        InitialisePublicVariables()
        '================================
        EventSub = 0
        FilesSent = 0
        HdgText2 = ""
        NoMore = 0
        NeedHdg = -1
        NbrWdth = 11
        ShowPrtDialog = -1

        ' Card data is read at most once per session, then reused.
        If CustomersHaveBeenRead = False Then
            Call ReadMainCustDetailsByID(MaxCardSub, TotCardSub)
            If EscapeKeyPressed = True Then Exit Sub
        End If


        CardPhoneNotRqd = 0
        If CustomersExtraRead = False Then Call ReadMoreCustomerDetails(MaxCardSub, TotCardSub)

        ' Indexed by card number from 1, matching the send loop below.
        ReDim AryTBItemSelected(TotCardSub)
        ' The member list starts unfiltered, not with the custom list chosen in another report.
        SelectedListNbr = 0 : SelectedListID = 0
        FilterEmail.ShowDialog()
        FilterEmail.Dispose()
        If ExitOkay = False Then
            MainWrapup()
            Exit Sub
        End If

        FilterEmailTxt.ShowDialog()
        FilterEmailTxt.Dispose()
        If ExitOkay = False Then
            MainWrapup()
            Exit Sub
        End If

        If EmailAttachFile <> 0 Then
            ' Built by plain concatenation, so EmailPathName must already end with a path
            ' separator. The file is checked once, before any email is sent.
            EmailAttachment = EmailPathName & EmailFileName
            If My.Computer.FileSystem.FileExists(EmailAttachment) = True Then
            Else
                N = MsgBox("Your file " & EmailAttachment & " does not exist", , "Email file")
                MainWrapup()
                Exit Sub
            End If

        End If

        For CardSub = 1 To TotCardSub
            ' Zero means unticked, and any other value sends to that card.
            If AryTBItemSelected(CardSub) = 0 Then GoTo CrtMailLoop
            sCrtName = CrdName(CardSub)
            EmailAddress = CrdEmail(CardSub)
            Call EmailFile()
CrtMailLoop:
        Next

        If FilesSent > 0 Then
            sTxt = "Total Emails sent this time = " & FilesSent
            iMsgR = MsgBox(sTxt, , "Emails sent")
        Else
            sTxt = "No Emails sent this time "
            iMsgR = MsgBox(sTxt, , "No Emails sent")
        End If

        MainWrapup()

    End Sub

    Private Sub EmailFile()
        sX = ""

StartHere:
        ' A member without an address gets a message and is skipped, and the loop in SendEmails
        ' goes on to the next member.
        If EmailAddress = "" Then
            N = MsgBox("There is no Email Address for Member " & CrdName(CardSub),
                       , "No Email Address")
            Exit Sub
        End If

        ' With EmailAll set, every ticked member is sent to without confirmation.
        If EmailAll <> 0 Then
            sX = "SEND"
        Else
            'per member email PDFs
            If EmailAttachFile <> 0 Then
                sTxt = "Please confirm that the attached file " & vbCrLf & vbCrLf
                sTxt = sTxt & "   " & EmailAttachment & vbCrLf & vbCrLf
                sTxt = sTxt & "should be emailed to:" & vbCrLf & vbCrLf
                sTxt = sTxt & Space(10) & UCase(sCrtName) & " at " & vbCrLf & vbCrLf
                sTxt = sTxt & Space(10) & EmailAddress & vbCrLf & vbCrLf
                sTxt = sTxt & Space(10) & "Shall we send the file?"
            Else
                'per member email text
                sTxt = "Please confirm that the message " & vbCrLf & vbCrLf
                sTxt = sTxt & "should be emailed to:" & vbCrLf & vbCrLf
                sTxt = sTxt & Space(10) & UCase(sCrtName) & " at " & vbCrLf & vbCrLf
                sTxt = sTxt & Space(10) & EmailAddress & vbCrLf & vbCrLf
                sTxt = sTxt & Space(10) & "Shall we send the email?"
            End If

            N = MsgBox(sTxt, vbYesNoCancel, "Confirm Email")
            ' Cancel sends nothing to this member only; the caller's loop still continues with the
            ' next one.
            If N = vbCancel Then
                sX = "CANCEL"
                GoTo EndEmailing
            End If

            ' Answering No asks for a second confirmation. Answering No to that returns to
            ' StartHere and asks about the same member again.
            If N = vbNo Then
                sTxt = "The Email will NOT be sent - is this correct?" & vbCrLf & vbCrLf
                sTxt = sTxt & "   (if you answer YES then the Email will NOT be sent)" & vbCrLf
                N = MsgBox(sTxt, vbYesNo, "Just making sure")
                If N = vbYes Then
                    sX = "NO SEND"
                    GoTo EndEmailing
                Else
                    GoTo StartHere
                End If
            Else
                sX = "SEND"
                GoTo EndEmailing
            End If


        End If

EndEmailing:
        If sX = "SEND" Then

            Dim OutApp As Outlook.Application
            ' A new Outlook application object and mail item are created for each member.
            OutApp = New Outlook.Application
            Dim OutMail As Outlook.MailItem
            OutMail = OutApp.CreateItem(Outlook.OlItemType.olMailItem)
            With OutMail
                .Subject = EmailSubjectText
                .Body = EmailBodyText
                ' The body format is set to HTML, so EmailBodyText is treated as HTML markup.
                .BodyFormat = Microsoft.Office.Interop.Outlook.OlBodyFormat.olFormatHTML


                .To = EmailAddress

                ' olByValue attaches a copy of the file, placed at position 1 in the message.
                If EmailAttachFile <> 0 Then .Attachments.Add(EmailAttachment, Outlook.OlAttachmentType.olByValue, 1)

                .Send()
            End With
            OutMail = Nothing
            OutApp = Nothing

            ' ..File (a member)....Send
            FilesSent = FilesSent + 1

        End If

    End Sub
End Module
