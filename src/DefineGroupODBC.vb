' Lets the user choose a custom list of customers, suppliers or items, with the kind picked by
' GroupType, which must be set before the form loads. On load it fills CmbList with the distinct
' names from the DataTransfer arrays (entries 1 to TotListSub) whose type matches GroupType. It
' then preselects the group name last stored in AModule1 for that kind, or else the first entry.
' Exit_Renamed writes the chosen name back and sets ExitOkay True, while Command1 sets it False.
Option Strict Off
Option Explicit On
Friend Class DefineGroupODBC
	Inherits System.Windows.Forms.Form
	
	
	'**************** V 1.3.5.2 Added Custom List by Supplier 6/8/11
	
	
    Public CustomListsCustomer As Short
    Public CustomListsSupplier As Short
    Public CustomListsItem As Short
	
	''' <summary>
	''' Expected values are "C", "S" or "I"; each one selects the label text and the AModule1 group
	''' definition that the form reads and writes.
	''' </summary>
	Public GroupType As String
	Public SelectedGroup As String
	Public SelectedListNbr As Short
	
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        AModule1.ExitOkay = False
        Me.Close()
	End Sub
	
	Private Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
		
		
        ' With no custom lists at all, OK acts like cancel.
        If AModule1.TotListSub = 0 Then
            AModule1.ExitOkay = False
            Me.Close()
            Exit Sub
        End If
		
		SelectedGroup = CmbList.Text
        If GroupType = "C" Then AModule1.GroupDefinitionCustomer = CmbList.Text
        If GroupType = "S" Then AModule1.GroupDefinitionSupplier = CmbList.Text
        If GroupType = "I" Then AModule1.GroupDefinitionItem = CmbList.Text
		
        ' If the combo text matches no list name, SelectedListNbr keeps its previous value.
        For AModule1.I = 1 To AModule1.TotListSub
            If DataTransfer.CustomListName(AModule1.I) = CmbList.Text Then
                SelectedListNbr = DataTransfer.CustomListNbr(AModule1.I)
                Exit For
            End If
        Next AModule1.I
		
		
        ' Tells the caller the selection fields are valid.
        AModule1.ExitOkay = True
        Me.Close()
		
	End Sub
	
	Private Sub DefineGroupODBC_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim Dup As Short
		
        Dim CmbCount As Short

		Dim GrpTypes As String
		
        If GroupType = "C" Then
            GrpTypes = "C"
            LblCLType.Text = "Customers"
        End If


        If GroupType = "S" Then
            GrpTypes = "S"
            LblCLType.Text = "Suppliers"
        End If

		
        If GroupType = "I" Then
            GrpTypes = "I"
            LblCLType.Text = "Items"
        End If

        'Select the Custom List
		
        If AModule1.TotListSub = 0 Then
        Else
            For AModule1.I = 1 To AModule1.TotListSub
                AModule1.sX = DataTransfer.CustomListName(AModule1.I)
                ' Dup holds 0 or -1 (True stored as Short), so Not Dup is bitwise and still
                ' combines correctly with the Boolean type test.
                Dup = 0
                For AModule1.K = 0 To CmbList.Items.Count - 1
                    If CmbList.Items.Item(AModule1.K) = AModule1.sX Then
                        Dup = True
                        Exit For
                    End If
                Next AModule1.K
                
                ' A repeated name keeps the index of its first matching entry.
                If (Not Dup) And (DataTransfer.CustomListType(AModule1.I) = GroupType) Then CmbList.Items.Add(New DataTransfer.CLstItem(DataTransfer.CustomListName(AModule1.I), AModule1.I))

            Next AModule1.I


            ' At this point you would known which list has been saved by
            ' the user. So...nowlets assume that the value of 1 is saved
            'as the value of the last user defined Custom List. When lists 
            'are opened again, we need the select the same combo list...
            'so use the following code

            CmbCount = 0
            ' CmbCount is a 1-based position, and the last match wins; a match at item index 2
            ' gives CmbCount 3, then selects Items(2). An empty stored definition is never
            ' matched.
            For AModule1.I = 1 To CmbList.Items.Count
                ' check each combo item
                If (((GroupType = "C") And (AModule1.GroupDefinitionCustomer <> "")) And (CmbList.Items.Item(AModule1.I - 1) = AModule1.GroupDefinitionCustomer)) Then CmbCount = AModule1.I
                If (((GroupType = "S") And (AModule1.GroupDefinitionSupplier <> "")) And (CmbList.Items.Item(AModule1.I - 1) = AModule1.GroupDefinitionSupplier)) Then CmbCount = AModule1.I
                If (((GroupType = "I") And (AModule1.GroupDefinitionItem <> "")) And (CmbList.Items.Item(AModule1.I - 1) = AModule1.GroupDefinitionItem)) Then CmbCount = AModule1.I
            Next AModule1.I

            If CmbCount > 0 Then
                'Select the value of the combo item
                CmbList.Text = CmbList.Items.Item(CmbCount - 1).ToString

            Else
                ' Guards against an empty combo when no list has this type.
                If CmbList.Items.Count > 0 Then
                    CmbList.Text = CmbList.Items.Item(0).ToString                        'First item
                End If
            End If

        End If

    End Sub
End Class
