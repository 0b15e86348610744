''' <summary>
''' Holds a format name, trimmed when set and empty at start, plus one list of text lines that
''' callers can modify through the returned reference.
''' </summary>
Public Class CardFormatClass

    Private strFormatName As String
    Private lstLineText As New List(Of String)

    Public Sub New()
        strFormatName = ""
    End Sub

    Public Property FormatName As String
        Get
            Return strFormatName
        End Get
        Set(value As String)
            strFormatName = Trim(value)
        End Set
    End Property

    Public ReadOnly Property LineText As List(Of String)
        Get
            Return lstLineText
        End Get
    End Property

End Class
