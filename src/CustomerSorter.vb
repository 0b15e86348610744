' Sorts MYOB customers by comparing each customer's UID as text, returning -1, 0 or 1 as IComparer
' requires.
Imports MYOB.AccountRight.SDK.Contracts.Version2.Contact

Public Class CustomerSorter
    Implements IComparer(Of Customer)
    Public Function Compare(ByVal x As Customer, ByVal y As Customer) As Integer Implements IComparer(Of Customer).Compare

        Dim customer1 As Customer = x
        Dim customer2 As Customer = y

        ' Ordering is textual under the file's string-comparison setting, not by the UID's numeric
        ' value.
        If customer1.UID.ToString < customer2.UID.ToString Then
            Return -1
        ElseIf customer1.UID.ToString = customer2.UID.ToString Then
            Return 0
        Else
            Return 1
        End If

    End Function

End Class
