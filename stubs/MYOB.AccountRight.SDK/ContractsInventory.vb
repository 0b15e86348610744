' Stands in for the MYOB AccountRight SDK's inventory and custom list contracts (AccountRight's items,
' item price matrix and custom lists), as kept in the JSON company files.

Imports MYOB.AccountRight.SDK.Contracts.Version2.GeneralLedger

Namespace MYOB.AccountRight.SDK.Contracts.Version2.Inventory

    Public Class ItemLink
        Public Property UID As Guid
    End Class

    Public Class Item
        Public Property UID As Guid
        Public Property Number As String
        Public Property Name As String
        Public Property Description As String
        Public Property UseDescription As Boolean
        Public Property QuantityOnHand As Decimal
        Public Property IsBought As Boolean
        Public Property IsSold As Boolean
        Public Property IsInventoried As Boolean
        Public Property IsActive As Boolean
        Public Property SellingDetails As ItemSellingDetails
        Public Property CustomList1 As Identifier
        Public Property CustomList2 As Identifier
        Public Property CustomList3 As Identifier
        Public Property CustomField1 As Identifier
        Public Property CustomField2 As Identifier
        Public Property CustomField3 As Identifier
    End Class

    Public Class ItemSellingDetails
        Public Property SellingUnitOfMeasure As String
        Public Property BaseSellingPrice As Decimal
        Public Property IsTaxInclusive As Boolean
        Public Property TaxCode As TaxCodeLink
    End Class

    ''' <summary>The price levels of one item; UID is the item's UID.</summary>
    Public Class ItemPriceMatrix
        Public Property UID As Guid
        Public Property SellingPrices As List(Of SellingPrice)
    End Class

    ''' <summary>The prices that apply above QuantityOver.</summary>
    Public Class SellingPrice
        Public Property QuantityOver As Decimal
        Public Property Levels As ItemPriceLevels
    End Class

    Public Class ItemPriceLevels
        Public Property LevelA As Decimal
        Public Property LevelB As Decimal
        Public Property LevelC As Decimal
        Public Property LevelD As Decimal
        Public Property LevelE As Decimal
        Public Property LevelF As Decimal
    End Class

End Namespace

Namespace MYOB.AccountRight.SDK.Contracts.Version2.Company

    ''' <summary>One of the custom lists, with the values that may be chosen on a card or item.</summary>
    Public Class CustomList
        Public Property ListType As ListType
        ''' <summary>0, 1 or 2 for custom list 1, 2 or 3.</summary>
        Public Property ListIndex As Integer
        Public Property ListName As String
        Public Property Values As List(Of CustomListValue)
    End Class

    Public Class CustomListValue
        Public Property Value As String
    End Class

    Public Enum ListType
        Customer
        Supplier
        Item
    End Enum

End Namespace
