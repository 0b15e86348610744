' This form gathers invoice options (cost-centre category, job, delivery method, purchase order
' source, journal memo and line description) and passes them through shared variables declared
' outside this class. On load it fills the combo boxes and presets controls from earlier values of
' those same variables (POrderSource, InvoiceDelivery, DefaultJob and the cost-centre flags). The
' OK handler, Exit_Renamed_Click, translates each choice back into a short code or value. It sets
' ExitOkay True only after every check passes. Command1 sets ExitOkay False before closing.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class FilterINV2
	Inherits System.Windows.Forms.Form

	Dim listItem As New CLstItem
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		'PURPOSE: For Invoicing with details
        ExitOkay = False
		Me.Close()
	End Sub
	
    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        'PURPOSE: For invoicing with details

        'check category choice
        ChosenCostCentre = ""
        If CostCentresUsed <> 0 Then
            ' An empty branch deliberately leaves ChosenCostCentre blank.
            If OptCatNone.Checked And Not CostCentresReqd Then

            Else
                ' Each item's ItemID is the 1-based array index given at load, so N indexes
                ' CatgyNumber directly. With nothing selected the first item is used: item 0 has
                ' ItemID 1, which gives CatgyNumber(1).
                If CmbCat.SelectedIndex >= 0 Then
                    sItem = CType(CmbCat.Items.Item(CmbCat.SelectedIndex), DataTransfer.CLstItem)
                    N = sItem.ItemID
                Else
                    ' An empty list here means TotCatSub was 0 at load while a category is still
                    ' wanted, so the user is told and the form stays open.
                    If CmbCat.Items.Count = 0 Then
                        sX = "There are no categories to select" & vbNewLine
                        iMsgR = MsgBox(sX, MsgBoxStyle.OkOnly, "Category")
                        Return
                    End If
                    sItem = CType(CmbCat.Items.Item(0), DataTransfer.CLstItem)
                    N = sItem.ItemID
                End If
                ChosenCostCentre = CatgyNumber(N)
            End If
        End If

        'check job code
        ChosenJobCode = ""
        ' A job code is taken only when "use job" is chosen, and it uses the same index scheme
        ' into AryJobCode.
        If OptJobUse.Checked Then
            If CmbJob.SelectedIndex >= 0 Then
                sItem = CType(CmbJob.Items.Item(CmbJob.SelectedIndex), DataTransfer.CLstItem)
                N = sItem.ItemID
            Else
                If CmbJob.Items.Count = 0 Then
                    sX = "There are no jobs to select" & vbNewLine
                    iMsgR = MsgBox(sX, MsgBoxStyle.OkOnly, "Job")
                    Return
                End If
                sItem = CType(CmbJob.Items.Item(0), DataTransfer.CLstItem)
                N = sItem.ItemID
            End If
            ChosenJobCode = AryJobCode(N)
        End If

        'check for delivery method
        If CmbDelivery.SelectedIndex >= 0 Then
            ' Unlike the other combos there is no empty-list check, because Load always adds five
            ' delivery items.
            sItem = CType(CmbDelivery.Items.Item(CmbDelivery.SelectedIndex), DataTransfer.CLstItem)
            N = sItem.ItemID
        Else
            sItem = CType(CmbDelivery.Items.Item(0), DataTransfer.CLstItem)
            N = sItem.ItemID
        End If
        ' ItemIDs 1 to 5 map to C, P, E, B and N, the reverse of the mapping in Load. For example,
        ' "To Be Emailed" has ItemID 3 and gives "E".
        If N = 1 Then InvoiceDelivery = "C"
        If N = 2 Then InvoiceDelivery = "P"
        If N = 3 Then InvoiceDelivery = "E"
        If N = 4 Then InvoiceDelivery = "B"
        If N = 5 Then InvoiceDelivery = "N"

        'check the PO choice
        If OptPOText.Checked And LTrim(TxtPO.Text) = "" Then
            'option "Enter PO" but PO is empty
            sX = "There is no text for the Purchase Order" & vbNewLine
            iMsgR = MsgBox(sX, MsgBoxStyle.OkOnly, "Purchase Order")
            Return
        End If
        ' Text typed while another PO option is set is rejected rather than silently dropped.
        ' LTrim makes whitespace-only text count as empty in both checks.
        If LTrim(TxtPO.Text) <> "" And OptPOText.Checked = False Then
            'text in PO but PO option is not set
            sX = "Please select 'Enter Purchase Order' if you want to use the text" & vbNewLine
            iMsgR = MsgBox(sX, MsgBoxStyle.OkOnly, "Purchase Order")
            Return
        End If

        If OptPONone.Checked Then
            POrderSource = ""
            POrderText = ""
        ElseIf OptPOText.Checked Then
            POrderSource = "Text"
            POrderText = TxtPO.Text
        Else
            ' These strings must match the entries added in Load. If none matches, POrderSource
            ' keeps its previous value.
            If (CmbField.Text = "Custom Field 1") Then POrderSource = "F1"
            If (CmbField.Text = "Custom Field 2") Then POrderSource = "F2"
            If (CmbField.Text = "Custom Field 3") Then POrderSource = "F3"
            If (CmbField.Text = "Card ID") Then POrderSource = "Card ID"
            If (CmbField.Text = "Contact") Then POrderSource = "Contact"
            If (CmbField.Text = "Notes") Then POrderSource = "Notes"
        End If

        InvUserComment = TxtComment.Text
        InvUserMemo = ""
        ' "U" is the default when neither add nor replace is checked. Only A and R need text, and
        ' here only an exactly empty box is refused, so spaces pass.
        MemoOption = "U"
        If OptAddMemo.Checked Then MemoOption = "A"
        If OptReplaceMemo.Checked Then MemoOption = "R"
        If MemoOption <> "U" Then
            If TxtMemo.Text = "" Then
                sX = "Please enter some text for the Journal Memo" & vbNewLine
                iMsgR = MsgBox(sX, MsgBoxStyle.OkOnly, "Text required")
                Return
            End If
            InvUserMemo = TxtMemo.Text
        End If
        InvUserDescription = TxtDescr.Text
        ' The later assignments win, so the checked option decides the code. "L" needs no text.
        InvDescriptionOption = "U"
        If OptUseLong.Checked Then InvDescriptionOption = "L"
        If OptAddDescr.Checked Then InvDescriptionOption = "A"
        If OptReplaceDescr.Checked Then InvDescriptionOption = "R"
        If InvDescriptionOption = "A" Or InvDescriptionOption = "R" Then
            If InvUserDescription = "" Then
                sX = "Please enter some text for the description" & vbNewLine
                iMsgR = MsgBox(sX, MsgBoxStyle.OkOnly, "Text required")
                Return
            End If
        End If
        ' This is reached only after every validation Return above has been passed.
        ExitOkay = True
        Me.Close()
    End Sub

    Private Sub FilterINV2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        'PURPOSE: For Invoicing with details-added for Sales Orders

        'handle purchase order options
        'load field names
        CmbField.Items.Clear()
        ' The order matters: indexes 0 to 5 are used below to restore POrderSource.
        CmbField.Items.Add("Custom Field 1")
        CmbField.Items.Add("Custom Field 2")
        CmbField.Items.Add("Custom Field 3")
        CmbField.Items.Add("Card ID")
        CmbField.Items.Add("Contact")
        CmbField.Items.Add("Notes")
        'set defaults
        CmbField.Text = CmbField.Items.Item(0)
        ' None is the default. A recognised POrderSource from an earlier run overrides it, and an
        ' unrecognised one leaves None.
        OptPONone.Checked = True
        If POrderSource = "Text" Then
            OptPOText.Checked = True
        ElseIf POrderSource = "F1" Then
            OptPOField.Checked = True
            CmbField.Text = CmbField.Items.Item(0)
        ElseIf POrderSource = "F2" Then
            OptPOField.Checked = True
            CmbField.Text = CmbField.Items.Item(1)
        ElseIf POrderSource = "F3" Then
            OptPOField.Checked = True
            CmbField.Text = CmbField.Items.Item(2)
        ElseIf POrderSource = "Card ID" Then
            OptPOField.Checked = True
            CmbField.Text = CmbField.Items.Item(3)
        ElseIf POrderSource = "Contact" Then
            OptPOField.Checked = True
            CmbField.Text = CmbField.Items.Item(4)
        ElseIf POrderSource = "Notes" Then
            OptPOField.Checked = True
            CmbField.Text = CmbField.Items.Item(5)
        End If
        'set comment
        TxtComment.Text = ""
        'set journal memo
        TxtMemo.Text = ""
        OptUseMemo.Checked = True
        'read cost centre categories
        If Not CostCentresUsed Then
            LblCatRqd.Visible = False
            OptCatNone.Checked = True
            OptCatUse.Enabled = False
            CmbCat.Enabled = False
        Else
            ' Categories are read only once, guarded by CategoriesHaveBeenRead. The read fills
            ' CatgyNumber from 1 to TotCatSub, matching the ItemIDs below.
            If Not CategoriesHaveBeenRead Then ReadCategories(CatgyStrUID, CatgyNumber, CatgyName, TotCatSub, MaxCatSub)
            'file may exist but not used in Accounts table
            If TotCatSub > 0 Then
                ' When TotCatSub is 0 the combo stays empty, and the OK handler reports that there
                ' are no categories if one is needed.
                LblCat.Text = "Categories are used and"
                OptCatNone.Checked = True
                OptCatUse.Checked = False
                CmbCat.Items.Clear()
                'load header sub-entries
                For I = 1 To TotCatSub
                    CmbCat.Items.Add(New CLstItem(CatgyNumber(I), I))
                Next I
                ' When categories are required, "none" is disabled and "use" forced, so the OK
                ' handler always resolves a category.
                If CostCentresReqd Then
                    OptCatUse.Checked = True
                    OptCatNone.Enabled = False
                    LblCatRqd.Text = "Required"
                End If
                CmbCat.Text = CmbCat.Items.Item(0).ToString
            End If
        End If
        ' Jobs are likewise read once, guarded by JobsHaveBeenRead.
        If Not JobsHaveBeenRead Then ReadJobsAPI(AryJobUID, AryJobCode, AryJobName, AryJobDescr, AryJobHeader, AryJobInactive, AryJobContact, AryJobManager, AryJobStart, AryJobFinish, AryJobCustomerUID, TotJobSub, MaxJobSub)
        'file may exist but not used in Accounts table
        If TotJobSub > 0 Then
            CmbJob.Items.Clear()
            'load header sub-entries
            For I = 1 To TotJobSub
                CmbJob.Items.Add(New CLstItem(AryJobCode(I), I))
            Next I
            OptJobNone.Checked = True
            CmbJob.Text = CmbJob.Items.Item(0).ToString
            'take default for preset
            If DefaultJob <> "" Then
                ' DefaultJob is compared with each item's text. On the first match the job is
                ' shown and "use job" is checked; with no match the job option stays None and the
                ' first job is shown.
                For I = 0 To CmbJob.Items.Count - 1
                    If DefaultJob = CmbJob.Items.Item(I).ToString Then
                        CmbJob.Text = CmbJob.Items.Item(I).ToString
                        OptJobUse.Checked = True
                        Exit For
                    End If
                Next I
            End If
        Else
            'no jobs set up in MYOB
            OptJobNone.Checked = True
        End If

        'delivery
        CmbDelivery.Items.Clear()
        ' These ItemIDs must stay in step with the 1 to 5 code mapping in the OK handler.
        CmbDelivery.Items.Add(New CLstItem("Select from Card", 1))
        CmbDelivery.Items.Add(New CLstItem("To Be Printed", 2))
        CmbDelivery.Items.Add(New CLstItem("To Be Emailed", 3))
        CmbDelivery.Items.Add(New CLstItem("To Be Printed and Emailed", 4))
        CmbDelivery.Items.Add(New CLstItem("Already Printed or Sent", 5))
        ' The first entry is the default for "C" and for any unrecognised code.
        CmbDelivery.Text = CmbDelivery.Items.Item(0).ToString
        If InvoiceDelivery = "P" Then CmbDelivery.Text = CmbDelivery.Items.Item(1).ToString
        If InvoiceDelivery = "E" Then CmbDelivery.Text = CmbDelivery.Items.Item(2).ToString
        If InvoiceDelivery = "B" Then CmbDelivery.Text = CmbDelivery.Items.Item(3).ToString
        If InvoiceDelivery = "N" Then CmbDelivery.Text = CmbDelivery.Items.Item(4).ToString

        'set item description option
        OptUseDescr.Checked = True
        TxtDescr.Text = ""

    End Sub

    Private Sub FilterINV2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes without touching ExitOkay, so ExitOkay keeps whatever value it had before.
        If e.KeyCode = Keys.Escape Then Me.Close()
        ' AssignHelpID runs before HtmlHelp so that HelpContextID is set before the help call.
        If e.KeyCode = Keys.F1 Then Call My.Forms.MainF.AssignHelpID() : HtmlHelp(0, HelpFileName, 15, HelpContextID)
    End Sub
End Class
