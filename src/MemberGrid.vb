' Fills a grid with one row per card record held in shared arrays, showing each card's three
' custom list values and fields, and reports through the shared ExitOkay flag whether the user
' confirmed. Lists and cards are read only on the first opening, and an escape during reading
' leaves the grid empty.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Imports MYOB.AccountRight.SDK
Imports MYOB.AccountRight.SDK.Contracts.Version1.Contact
Imports MYOB.AccountRight.SDK.Services
Imports MYOB.AccountRight.SDK.Services.Contact
Imports MYOB.AccountRight.SDK.Services.Generic

Public Class MemberGrid
    Private Sub MemberGrid_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Dim sList1 As String = ""
        Dim sList2 As String = ""
        Dim sList3 As String = ""
   

        ' Reset here so that any close other than the Okay button, including Escape or the close
        ' box, reports no confirmation.
        ExitOkay = False

        ' Custom lists and card details are read once and the arrays are reused on later openings.
        If Not CustomListsRead Then SetupCustomLists()
        If CustomersHaveBeenRead = False Then
            ReadMainCustDetailsByID(MaxCardSub, TotCardSub)
        End If

        If EscapeKeyPressed = True Then
            Exit Sub
        End If

        ' Takes the names of card-type lists numbered 1 to 3; other numbers are ignored, and a
        ' repeated number keeps the last name found.
        For I = 1 To TotListSub

            If CustomListType(I) = CardType Then
                If CustomListNbr(I) = 1 Then
                    sList1 = CustomListName(I)
                ElseIf CustomListNbr(I) = 2 Then
                    sList2 = CustomListName(I)
                Else
                    If CustomListNbr(I) = 3 Then
                        sList3 = CustomListName(I)
                    End If
                End If
            End If

        Next I

  
        ' The arrays are indexed from 1, so no rows are added when there are zero cards.
        For N = 1 To TotCardSub

            XListID = CrdList1(N)
            FindListText(XListID, 1, sX1)

            XListID = CrdList2(N)
            FindListText(XListID, 2, sX2)

            XListID = CrdList3(N)
            FindListText(XListID, 3, sX3)

            ' Values go in the order ID, last name, first name, three list texts and three fields,
            ' so the grid's columns must be defined in that same order.
            DGV1.Rows.Add(CrdIdent(N), CrdLastName(N), CrdFirstName(N), sX1, sX2, sX3, CrdField1(N), CrdField2(N), CrdField3(N))

        Next N


    End Sub

    Private Sub CmdOkay_Click(sender As Object, e As EventArgs) Handles CmdOkay.Click
        ExitOkay = True
        Me.Close()
    End Sub

    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        ExitOkay = False
        Me.Close()
    End Sub

    Private Sub MemberGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

        If e.KeyCode = Keys.F1 Then
            MainF.AssignHelpID()
            Call HtmlHelp(0, HelpFileName, 15, HelpContextID)
            Exit Sub
        End If

    End Sub

End Class
