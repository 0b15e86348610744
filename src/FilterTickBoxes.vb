' A dialog in which the user ticks entries in LstGroup, sees a running count, and confirms with OK
' or backs out with Cancel. On OK, each ticked entry's ItemID is marked -1 in a shared selection
' array picked by CurrentArray, and ExitOkay and NewPageFlag are set for the caller to read.
' Cancel sets ExitOkay False and closes. Shift-click fills a range of ticks.
Option Strict Off
Option Explicit On
#Region "Imports statements"


#End Region

Friend Class FilterTickBoxes
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compared against fixed codes in the OK handler; each code maps to one selection array, and a
    ''' value matching none still counts ticks but marks no array.
    ''' </summary>
    Public CurrentArray As String

    Private Sub CmdAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAll.Click
        With LstGroup
            For iNbr = 0 To .Items.Count - 1
                .SetItemChecked(iNbr, True)
            Next iNbr
            ' Every entry is now ticked, so the count is simply the item count.
            LblSel.Text = .Items.Count & " entries selected"
        End With
    End Sub

    Private Sub CmdNone_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdNone.Click
        'deselect all entries in the list
        With LstGroup
            For iNbr = 0 To .Items.Count - 1
                .SetItemChecked(iNbr, False)
            Next iNbr
            LblSel.Text = "No entries selected"
        End With
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' False tells the caller to ignore any selection.
        ExitOkay = False
        Me.Close()
    End Sub


    '=========================================================================== 
    Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        ' Set True first; reset to False below if nothing was ticked.
        ExitOkay = True
        'count the selected fields
        NbrSelected = 0
        With LstGroup
            For I = 0 To .Items.Count - 1
                If .GetItemChecked(I) Then
                    sX = .Items(I).ToString
                    ' Each list item must expose ItemID; with Option Strict Off this is bound at
                    ' run time.
                    DataTransfer.sItem = .Items(I)
                    ' ItemID indexes the chosen array, e.g. a ticked item with ItemID 7 under
                    ' "RPTCRED" sets AryTBItemSelected(7) to -1. Only ticked items are written;
                    ' unticked ones are left as they were.
                    TBItemSub = DataTransfer.sItem.ItemID

                    'Reset in the reports for future use
                    If CurrentArray = "CHLIST" Then AryTBCustSelected(TBItemSub) = -1
                    ' This code writes into ReportMTP's own array, not a shared one.
                    If CurrentArray = "MCHITM" Then ReportMTP.AryItemCodeSelected(TBItemSub) = -1
                    If CurrentArray = "RPTCRED" Then AryTBItemSelected(TBItemSub) = -1
                    If CurrentArray = "RPTCRED-GRP" Then AryTBGroupSelected(TBItemSub) = -1
                    If CurrentArray = "RPTDBD" Then AryTBItemSelected(TBItemSub) = -1
                    If CurrentArray = "RPTLBL" Then AryTBItemSelected(TBItemSub) = -1
                    If CurrentArray = "RPTMCH" Then AryTBItemSelected(TBItemSub) = -1
                    If CurrentArray = "RPTMGP" Then AryTBItemSelected(TBItemSub) = -1
                    If CurrentArray = "RPTMGP-GRP" Then AryTBGroupSelected(TBItemSub) = -1
                    If CurrentArray = "RPTSTG" Then AryTBItemSelected(TBItemSub) = -1
                    If CurrentArray = "RPTMTP" Then AryTBItemSelected(TBItemSub) = -1
                    If CurrentArray = "RPTINV" Then AryTBCustSelected(TBItemSub) = -1
                    If CurrentArray = "RPTREC" Then AryTBItemSelected(TBItemSub) = -1
                    If CurrentArray = "RPTTXT2" Then AryTBCustSelected(TBItemSub) = -1
                    If CurrentArray = "TXTFILE" Then AryTBItemSelected(TBItemSub) = -1
                    NbrSelected = NbrSelected + 1
                End If
            Next I
            '============================================
            'make sure at least one field is 'selected'
            '============================================
            If NbrSelected = 0 Then
                ' The form stays open, and ExitOkay stays False until OK succeeds.
                ExitOkay = False
                ' The form is not closed, so the user can tick an entry or press Cancel.
                iMsgR = MsgBox("Please select an entry or Cancel", MsgBoxStyle.Information)
            Else
                NewPageFlag = 0
                If ChkNewPage.CheckState = System.Windows.Forms.CheckState.Checked Then
                    ' -1 is the integer value of VB True.
                    NewPageFlag = -1
                End If

                Me.Close()
            End If
        End With
    End Sub

    '==========================================================================
    Sub FilterTickBoxes_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' The new-page option always starts unticked, whatever was chosen last time.
        ChkNewPage.CheckState = System.Windows.Forms.CheckState.Unchecked
        'How many have been prechecked
        N = 0
        ' The caller may pre-tick entries, so the label counts them instead of assuming none.
        With LstGroup
            For I = 0 To .Items.Count - 1
                If .GetItemChecked(I) Then
                    N = N + 1
                End If
            Next I

            If N = 0 Then
                LblSel.Text = "No entries selected"
            Else
                LblSel.Text = N & " entries selected"
            End If
        End With
    End Sub

	Private Sub LstGroup_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LstGroup.SelectedIndexChanged
		'============================================================== 
		'               COUNT THE NUMBER OF SELECTIONS 
		'==============================================================
		N = 0
		' Recounts every tick rather than adjusting by one, so the label always matches the list.
		With LstGroup
			For I = 0 To .Items.Count - 1
				If .GetItemChecked(I) Then
					N = N + 1
				End If
			Next I

			If N = 0 Then
				LblSel.Text = "No entries selected"
			Else
                LblSel.Text = N & " entries selected"
            End If
        End With
    End Sub
    '========================================================================== 
    'manage multi-select
    Private Sub LstGroup_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles LstGroup.MouseUp

        Dim Button As Short = eventArgs.Button \ &H100000
        ' Keys.Shift is &H10000, so Shift alone gives 1; Shift+Ctrl (&H30000) gives 3 and skips
        ' the range fill.
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        If Shift = 1 Then
            ' FirstCheck stays -1 until the lowest ticked index is found.
            FirstCheck = -1
            LastCheck = LstGroup.SelectedIndex
            For iSub = 0 To LstGroup.Items.Count - 1
                If LstGroup.GetItemChecked(iSub) And FirstCheck = -1 Then FirstCheck = iSub
                ' Ticks every entry after the first ticked one up to the clicked index, e.g. first
                ' tick 2, click 5 ticks 3, 4 and 5; a click at or before the first tick does
                ' nothing.
                If FirstCheck > -1 And (iSub > FirstCheck And iSub <= LastCheck) Then LstGroup.SetItemChecked((iSub), True)
            Next iSub
        End If
    End Sub

End Class
