''' <summary>
''' Holds one group record, including a member and its notes, as six plain text properties. Every
''' field starts as an empty string, and every setter passes the value through Trim, so stored
''' values carry no leading or trailing spaces and a Nothing assignment becomes an empty string.
''' Nothing is validated or parsed, so the date is kept as whatever text it was given.
''' </summary>
Public Class GroupsClass

    Private sGroupDate As String = ""
    Private sGroupName As String = ""
    Private sGroupType As String = ""
    Private sGroupNotes As String = ""
    Private sGroupMember As String = ""
    Private sGroupMemberNotes As String = ""

    Public Property GroupDate As String
        Get
            Return sGroupDate
        End Get
        Set(value As String)
            sGroupDate = Trim(value)
        End Set
    End Property

    Public Property GroupName As String
        Get
            Return sGroupName
        End Get
        Set(value As String)
            sGroupName = Trim(value)
        End Set
    End Property

    Public Property GroupType As String
        Get
            Return sGroupType
        End Get
        Set(value As String)
            sGroupType = Trim(value)
        End Set
    End Property

    Public Property GroupNotes As String
        Get
            Return sGroupNotes
        End Get
        Set(value As String)
            sGroupNotes = Trim(value)
        End Set
    End Property

    Public Property GroupMember As String
        Get
            Return sGroupMember
        End Get
        Set(value As String)
            sGroupMember = Trim(value)
        End Set
    End Property

    Public Property GroupMemberNotes As String
        Get
            Return sGroupMemberNotes
        End Get
        Set(value As String)
            sGroupMemberNotes = Trim(value)
        End Set
    End Property

End Class
