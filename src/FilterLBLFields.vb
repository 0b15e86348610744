''' <summary>
''' Lets the user choose which label fields to print, plus bold font, one-page output, a number of
''' labels to skip and an optional heading and text, keeping each choice in shared Lbl* variables.
''' On load, the check boxes and text boxes are filled from those variables. On confirm, they are
''' written back, with -1 for ticked and 0 for unticked. The confirm handler validates as it goes
''' and returns without closing when a check fails, so the form stays open for correction. ExitOkay
''' tells the caller whether the form closed through a successful confirm (True) or the cancel
''' button (False).
''' </summary>
Public Class FilterLBLFields
    Private Sub FilterLBLFields_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'setup form to print

        'print field selection
        If LblPrintName = -1 Then
            ChkName.Checked = True
        Else
            ChkName.Checked = False
        End If
        If LblPrintAddress <> 0 Then
            ChkAddress.Checked = True
        Else
            ChkAddress.Checked = False
        End If
        If LblPrintCardID <> 0 Then
            ChkCardID.Checked = True
        Else
            ChkCardID.Checked = False
        End If
        If LblPrintList1 <> 0 Then
            ChkList1.Checked = True
        Else
            ChkList1.Checked = False
        End If
        If LblPrintList2 <> 0 Then
            ChkList2.Checked = True
        Else
            ChkList2.Checked = False
        End If
        If LblPrintList3 <> 0 Then
            ChkList3.Checked = True
        Else
            ChkList3.Checked = False
        End If
        If LblPrintField1 <> 0 Then
            ChkField1.Checked = True
        Else
            ChkField1.Checked = False
        End If
        If LblPrintField2 <> 0 Then
            ChkField2.Checked = True
        Else
            ChkField2.Checked = False
        End If
        If LblPrintField3 <> 0 Then
            ChkField3.Checked = True
        Else
            ChkField3.Checked = False
        End If

        If LblFontBold <> 0 Then
            ChkFontBold.Checked = True
        Else
            ChkFontBold.Checked = False
        End If

        'print on one page
        If LblPrintOnePage <> 0 Then
            ChkOnePage.Checked = True
        Else
            ChkOnePage.Checked = False
        End If

        'print text flag
        If LblPrintTextFlag <> 0 Then
            If LblPrintHeading <> "" Then
                TxtHdg.Text = LblPrintHeading
            End If
            If LblPrintText <> "" Then
                TxtText.Text = LblPrintText
            End If
        End If
    End Sub

    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        'Check items to print and set up items 
        N = 0
        If ChkName.Checked = True Then
            LblPrintName = -1
            N = N + 1
        Else
            LblPrintName = 0
        End If
        If ChkAddress.Checked = True Then
            LblPrintAddress = -1
            N = N + 1
        Else
            LblPrintAddress = 0
        End If
        If ChkCardID.Checked = True Then
            LblPrintCardID = -1
            N = N + 1
        Else
            LblPrintCardID = 0
        End If
        If ChkList1.Checked = True Then
            LblPrintList1 = -1
            N = N + 1
        Else
            LblPrintList1 = 0
        End If
        If ChkList2.Checked = True Then
            LblPrintList2 = -1
            N = N + 1
        Else
            LblPrintList2 = 0
        End If
        If ChkList3.Checked = True Then
            LblPrintList3 = -1
            N = N + 1
        Else
            LblPrintList3 = 0
        End If
        If ChkField1.Checked = True Then
            LblPrintField1 = -1
            N = N + 1
        Else
            LblPrintField1 = 0
        End If
        If ChkField2.Checked = True Then
            LblPrintField2 = -1
            N = N + 1
        Else
            LblPrintField2 = 0
        End If
        If ChkField3.Checked = True Then
            LblPrintField3 = -1
            N = N + 1
        Else
            LblPrintField3 = 0
        End If
        If N = 0 Then
            ' Whichever button is pressed, the handler returns without closing; the result only
            ' overwrites N.
            N = MsgBox("Please select some fields to print", MsgBoxStyle.OkCancel)
            Exit Sub
        End If

        'warn user if he ticks all the fields and names to be printed
        If N >= 3 And LblPrintAddress Then
            sTxt = "You may have too many fields to print" & vbCrLf
            sTxt = sTxt & "Do you wish to proceed?"
            N = MsgBox(sTxt, MsgBoxStyle.YesNo)
            If N = vbNo Then
                Exit Sub
            End If
        End If

        If ChkFontBold.Checked = True Then
            LblFontBold = -1
        Else
            LblFontBold = 0
        End If

        'see if printing on 1 or multiple page
        If ChkOnePage.Checked = True Then
            LblPrintOnePage = -1
        Else
            LblPrintOnePage = 0
        End If


        ' Val reads the leading number in the box; an empty box leaves the earlier LabelsToSkip
        ' value in place.
        If TxtSkip.Text <> "" Then LabelsToSkip = Val(TxtSkip.Text)
        'check number of labels to skip
        N = CShort(LblsPerCol * LblsPerRow)
        If LabelsToSkip > N - 1 Then
            N = MsgBox("Please enter less than " & N & " labels to skip", MsgBoxStyle.OkCancel)
            Exit Sub
        End If

        'check text to print
        If ChkText.Checked = True Then
            LblPrintTextFlag = -1
            LblPrintHeading = TxtHdg.Text
            LblPrintText = TxtText.Text
            ' When the text box is ticked but the body text is empty, closing is blocked, although
            ' the heading and empty text have already been stored.
            If LblPrintText = "" Then
                N = MsgBox("Please enter some text to print", MsgBoxStyle.OkCancel)
                Exit Sub
            End If
        Else
            LblPrintTextFlag = 0
            ' If text printing is unticked but something was typed in either box, the user must
            ' confirm before that text is left out.
            If TxtHdg.Text <> "" Or TxtText.Text <> "" Then
                N = MsgBox("Are you sure you do not want to print the text?", MsgBoxStyle.YesNo, "Printing text")
                If N = vbNo Then
                    Exit Sub
                End If
            End If
        End If

        ' ExitOkay becomes True only after every check above has passed.
        ExitOkay = True
        Me.Close()
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ExitOkay = False
        Me.Close()
    End Sub

    Private Sub FilterLBLFields_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Escape closes the form without touching ExitOkay, so it keeps whatever value it had
        ' before.
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
        If eventArgs.KeyCode = System.Windows.Forms.Keys.F1 Then
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, 15, HelpContextID)
        End If

    End Sub
End Class
