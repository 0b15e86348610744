' Builds member card images on the Card panel, then saves each as a JPEG, pastes it into an Excel
' worksheet for printing, or both. All the work runs in the Load handler. In test mode it fills
' one card with sample text from an input box; otherwise it loops over the selected card records,
' fills the name and up to four text boxes in a fixed priority order and renders a QR code. It
' captures the panel with DrawToBitmap followed by DrawCardParts. The Excel placement counters
' persist across records, and after a batch the form closes itself with ExitOkay set to True.
Option Strict Off
Option Explicit On
Imports MessagingToolkit.QRCode.Codec
Imports System.Drawing.Imaging
Public Class FormMBCards

    ''' <summary>
    ''' One encoder is reused for every card, and its background is set to white before each encode.
    ''' </summary>
    Dim Generate As QRCodeEncoder = New QRCodeEncoder
    ''' <summary>
    ''' Excel placement cursor: column 1 maps to sheet column A and column 2 to G; both counters are
    ''' reset to 1 on load.
    ''' </summary>
    Dim NextExcelColumn As Short
    Dim NextExcelRow As Integer
    ''' <summary>
    ''' Set only while the text block is being placed, so CardsText is appended to CardsTitle for
    ''' that one box.
    ''' </summary>
    Dim TextFlag As Short
    ''' <summary>
    ''' Per-card flags that stop the four-pass loop from placing a field twice. They are Short but
    ''' assigned True, which stores -1, so the bitwise Not in the loop gives 0 once a field is done.
    ''' </summary>
    Dim MemberTypeDone As Short
    Dim MemberNbrDone As Short
    Dim MemberPhoneDone As Short
    Dim OrganisationDone As Short
    Dim TextDone As Short

    ''' <summary>
    ''' Frees the QR picture box and reports completion through ExitOkay before closing.
    ''' </summary>
    Private Sub Exit_Renamed_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Exit_Renamed.Click

        PictureBox2.Dispose()
        ExitOkay = True
        Me.Close()

    End Sub


    ''' <summary>
    ''' Closes with ExitOkay False, so whatever reads ExitOkay sees a cancel.
    ''' </summary>
    Private Sub Command1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Command1.Click
        ExitOkay = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any encoder failure clears the picture instead of showing an error.
    ''' </summary>
    Private Sub BtnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenerate.Click
        Generate.QRCodeBackgroundColor = Color.White
        Try
            PictureBox2.Image = New Bitmap(Generate.Encode(TxtInput.Text))
            PictureBox2.SizeMode = PictureBoxSizeMode.StretchImage
        Catch ex As Exception
            PictureBox2.Image = Nothing
        End Try
    End Sub


    Private Sub FormQRCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Card.BackColor = Color.Azure
        Me.TxtName.BackColor = Color.Azure
        Me.TxtBox1.BackColor = Color.Azure
        Me.TxtBox2.BackColor = Color.Azure
        Me.TxtBox3.BackColor = Color.Azure
        Me.TxtBox4.BackColor = Color.Azure
        TxtName.Visible = True
        NextExcelColumn = 1
        NextExcelRow = 1
        Dim SaveFailed As Boolean = False


        ' Test mode builds one sample card, using fixed sample strings for whichever optional
        ' boxes are enabled.
        If CardTestFlag Then

            TxtName.Text = InputBox("Enter some text ", Me.Text)
            If CardsIncludeType Then TxtBox1.Text = "Member Type"
            If CardsIncludeMemberNumber Then TxtBox2.Text = "Member ID: ABC123"
            If CardsIncludePhone Then TxtBox3.Text = "Phone: 021 555 0100"
            If CardsIncludeOrganisation Then TxtBox4.Text = "This Company Ltd"

            ' Draws straight onto the card's screen surface through CreateGraphics.
            DrawTheLine()

            TxtInput.Text = TxtName.Text
            If CardsIncludeQR Then
                Generate.QRCodeBackgroundColor = Color.White
                Try
                    PictureBox2.Image = New Bitmap(Generate.Encode(TxtInput.Text))
                    PictureBox2.SizeMode = PictureBoxSizeMode.StretchImage
                Catch ex As Exception
                    PictureBox2.Image = Nothing
                End Try
            End If

            If CardsSavetoFile Then
                Try
                    Using CardBitmap As New Bitmap(Me.Card.Width, Me.Card.Height)
                        Card.DrawToBitmap(CardBitmap, New Rectangle(0, 0, CardBitmap.Width, CardBitmap.Height))
                        DrawCardParts(Card, CardBitmap, Point.Empty)
                        ' In test mode sCrtDisplayID and sCrtName are not set here, so the file
                        ' name uses whatever values they already hold.
                        sCrtFileName = sCrtDisplayID & "-" & sCrtName & ".jpeg"
                        CardBitmap.Save(OutputFilePath & sCrtFileName, Imaging.ImageFormat.Jpeg)

                    End Using

                    MessageBox.Show("Cards are successfully Saved")

                Catch ex As Exception
                    SaveFailed = True
                    MessageBox.Show(ex.Message)
                End Try

            End If

        Else

            ' Batch mode visits indices 1 to TotCardSub and skips every record not marked as
            ' selected.
            For CardSub = 1 To TotCardSub

                If AryTBItemSelected(CardSub) = 0 Then Continue For

                sX = RTrim(CrdSalutation2(CardSub))
                If sX <> "" Then sX &= " "
                ' Worked example: a primary record with salutation "Mr & Mrs " and last name Smith
                ' gives "Mr & Mrs Smith". Any other record gives salutation, first name and last
                ' name, such as "Dr Ann Lee". An empty salutation adds no leading space.
                If CrdIsPrimary(CardSub) And sX.Contains("Mr ") And sX.Contains("Mrs ") Then
                    sCrtName = sX & CrdLastName(CardSub)
                Else
                    sCrtName = sX & CrdFirstName(CardSub) & " " & CrdLastName(CardSub)
                End If

                ' MemberBoxNbr picks which of three list fields holds the member's list ID. The
                ' first entry matching both CardType and that ID supplies the text; with no match
                ' the type stays empty.
                If CardsIncludeType Then
                    If MemberBoxNbr = 1 Then ListID = CrdList1(CardSub)
                    If MemberBoxNbr = 2 Then ListID = CrdList2(CardSub)
                    If MemberBoxNbr = 3 Then ListID = CrdList3(CardSub)
                    sMemberType = ""
                    For I = 1 To TotListSub
                        If CustomListType(I) = CardType And CustomListID(I) = ListID Then sMemberType = CustomListText(I) : Exit For
                    Next
                End If

                sCrtDisplayID = CrdIdent(CardSub)
                sCrtPhone1 = CrdPhone1(CardSub)

                TxtName.Text = sCrtName

                'initialise for the boxes
                MemberTypeDone = 0
                MemberNbrDone = 0
                MemberPhoneDone = 0
                OrganisationDone = 0
                TextDone = 0

                TxtBox1.Text = ""
                TxtBox2.Text = ""
                TxtBox3.Text = ""
                TxtBox4.Text = ""

                ' From here sX records which box digits are already filled.
                TextFlag = 0
                sX = ""

                ' Each pass takes the highest-priority field not yet placed: organisation, text,
                ' phone, member ID, then type. Boxes fill from TxtBox4 upward. Example: with only
                ' organisation and phone enabled, pass 1 puts the company in TxtBox4, pass 2 puts
                ' the phone in TxtBox3, and passes 3 and 4 find nothing.
                For I = 1 To 4    '4 boxes
                    sX1 = ""


                    If CardsIncludeOrganisation And Not OrganisationDone Then
                        sX1 = ReportCompany
                        OrganisationDone = True
                    ElseIf CardsIncludeText And Not TextDone Then
                        sX1 = CardsTitle
                        sX2 = CardsText
                        TextFlag = True
                        TextDone = True
                    ElseIf CardsIncludePhone And Not MemberPhoneDone Then
                        sX1 = "Ph: " & sCrtPhone1
                        MemberPhoneDone = True
                    ElseIf CardsIncludeMemberNumber And Not MemberNbrDone Then
                        sX1 = "Member ID: " & sCrtDisplayID
                        MemberNbrDone = True
                    ElseIf CardsIncludeType And Not MemberTypeDone Then
                        sX1 = sMemberType
                        MemberTypeDone = True
                    End If

                    ' The field's flag is already set, so an empty value, such as an unmatched
                    ' member type, is dropped without taking a box.
                    If sX1 = "" Then Continue For
                    If TextFlag Then sX1 = sX1 & " " & sX2 'append
                    ' The loop body fills the first free box from 4 down to 1 and exits; it runs
                    ' once for each placed field.
                    For J = 1 To 4
                        If Not sX.Contains("4") Then TxtBox4.Text = sX1 : sX = sX & "4" : Exit For
                        If Not sX.Contains("3") Then TxtBox3.Text = sX1 : sX = sX & "3" : Exit For
                        If Not sX.Contains("2") Then TxtBox2.Text = sX1 : sX = sX & "2" : Exit For
                        If Not sX.Contains("1") Then TxtBox1.Text = sX1 : sX = sX & "1" : Exit For
                    Next J
                    TextFlag = 0
                Next I

                ' The QR text is either the name alone or the display ID joined directly to the
                ' name with no separator, so "A12" and "Jo Lee" give "A12Jo Lee".
                If CardsIncludeQR Then
                    If CardsQRIncludeNameOnly Then
                        TxtInput.Text = sCrtName
                    Else
                        TxtInput.Text = sCrtDisplayID & sCrtName
                    End If
                    Generate.QRCodeBackgroundColor = Color.White
                    Try
                        ' The encoded bitmap is copied so the Using block can free the encoder's
                        ' own bitmap, and the previous picture is freed only after it has been
                        ' replaced.
                        Dim OldImage As Image = PictureBox2.Image
                        Using QRBitmap As Bitmap = Generate.Encode(TxtInput.Text)
                            PictureBox2.Image = New Bitmap(QRBitmap)
                        End Using
                        If OldImage IsNot Nothing Then OldImage.Dispose()
                        PictureBox2.SizeMode = PictureBoxSizeMode.StretchImage
                    Catch ex As Exception
                        PictureBox2.Image = Nothing
                    End Try
                End If

                If CardsSavetoFile Then



                    Try
                        Using CardBitmap As New Bitmap(Me.Card.Width, Me.Card.Height)
                            Card.DrawToBitmap(CardBitmap, New Rectangle(0, 0, CardBitmap.Width, CardBitmap.Height))
                            DrawCardParts(Card, CardBitmap, Point.Empty)
                            sCrtFileName = sCrtDisplayID & "-" & sCrtName & ".jpeg"
                            CardBitmap.Save(OutputFilePath & sCrtFileName, Imaging.ImageFormat.Jpeg)
                            CardBitmap.Dispose()
                        End Using
                    Catch ex As Exception
                        ' Save errors in a batch are not shown per card; the flag yields one
                        ' summary message after the loop.
                        SaveFailed = True
                    End Try
                End If


                If CardsPrint Then
                    Try
                        ' The card reaches Excel through the clipboard and is pasted into
                        ' worksheet XLWS at the cell worked out below.
                        Clipboard.Clear()
                        Using CardBitmap As New Bitmap(Me.Card.Width, Me.Card.Height)

                            Me.Card.DrawToBitmap(CardBitmap, New Rectangle(0, 0, CardBitmap.Width, CardBitmap.Height))
                            DrawCardParts(Card, CardBitmap, Point.Empty)
                            Clipboard.SetImage(CardBitmap)

                        End Using

                        ' Two cards per row band at columns A and G, moving down 12 rows after
                        ' each pair, so the sequence is A1, G1, A13, G13, A25.
                        If NextExcelColumn = 1 Then sX1 = "A"
                        If NextExcelColumn = 2 Then sX1 = "G"
                        sX2 = NextExcelRow
                        XLWS.Paste(XLWS.Range(sX1 & sX2))
                        NextExcelColumn = NextExcelColumn + 1
                        If NextExcelColumn = 3 Then NextExcelColumn = 1 : NextExcelRow = NextExcelRow + 12
                        ' Set only after a paste has gone through without an exception.
                        SomethingPrinted = True

                    Catch ex As Exception
                        MessageBox.Show("Card could not be printed for " & sCrtName & ": " & ex.Message)
                    End Try
                End If


            Next CardSub
        End If

        ' One summary message covers the whole run; in test mode it follows the success message
        ' already shown.
        If CardsSavetoFile Then
            If SaveFailed Then
                MessageBox.Show("Some cards could not be saved in the folder " & OutputFilePath)
            Else
                MessageBox.Show("Cards are successfully saved in the folder " & OutputFilePath)
            End If
        End If

        ' Test mode leaves the form open so its buttons can still be used; a batch closes straight
        ' away.
        If Not CardTestFlag Then
            ExitOkay = True
            Me.Close()

        End If

    End Sub

    ''' <summary>
    ''' Paints the labels and pictures on the card onto its bitmap. Under Mono, DrawToBitmap draws the
    ''' card's frame alone; on Windows they are drawn already and are painted again the same.
    ''' </summary>
    Private Sub DrawCardParts(ByVal Parent As Control, ByVal CardBitmap As Bitmap, ByVal Offset As Point)
        ' Children are taken from last index to first, which paints them back to front. Each one
        ' is clipped to its own bounds, and the recursive call passes the accumulated offset so
        ' nested controls land at their place on the card.
        For Index As Integer = Parent.Controls.Count - 1 To 0 Step -1
            Dim Part As Control = Parent.Controls(Index)
            If Not Part.Visible Then Continue For
            Dim At As New Point(Offset.X + Part.Left, Offset.Y + Part.Top)
            Using g As Graphics = Graphics.FromImage(CardBitmap)
                g.TranslateTransform(At.X, At.Y)
                g.SetClip(New Rectangle(0, 0, Part.Width, Part.Height))
                Using e As New PaintEventArgs(g, New Rectangle(0, 0, Part.Width, Part.Height))
                    InvokePaintBackground(Part, e)
                    InvokePaint(Part, e)
                End Using
            End Using
            DrawCardParts(Part, CardBitmap, At)
        Next
    End Sub

    ''' <summary>
    ''' Captures with DrawToBitmap alone and always writes the fixed name MemberCard-1.jpeg in
    ''' OutputFilePath, replacing any earlier file of that name.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Try

            Using bmp As New Bitmap(Me.Card.Width, Me.Card.Height)
                Card.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
                bmp.Save(OutputFilePath & "MemberCard-1.jpeg", ImageFormat.Jpeg)
            End Using
            MessageBox.Show("Successfully Saved")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Draws a black 3-pixel line whose ends are offset by the card's own Location on its surface.
    ''' With Location (10,5) it runs from (30,25) to (110,55).
    ''' </summary>
    Private Sub DrawTheLine()

        Dim StartXY As New Point
        Dim EndXY As New Point
        Dim RectangleCard As New Pen(System.Drawing.Color.Black, 3)

        Dim g As Graphics
        g = Card.CreateGraphics()

        StartXY.X = Card.Location.X + 20
        StartXY.Y = Card.Location.Y + 20
        EndXY.X = Card.Location.X + 100
        EndXY.Y = Card.Location.Y + 50
        g.DrawLine(RectangleCard, StartXY, EndXY)
        RectangleCard.Dispose()
        g.Dispose()

    End Sub

    ''' <summary>
    ''' Escape closes without setting ExitOkay, and F1 opens the help file at the current help
    ''' context.
    ''' </summary>
    Private Sub FormMBCards_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.F1 Then
            MainF.AssignHelpID()
            HtmlHelp(0, HelpFileName, 15, HelpContextID)
        End If
    End Sub

End Class
