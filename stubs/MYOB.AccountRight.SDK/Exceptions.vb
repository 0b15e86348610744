' Stands in for the MYOB AccountRight SDK's exceptions. As with AccountRight's HTTP answers, every
' exception carries an InnerException whose message holds the status code, e.g.
' "The remote server returned an error: (401) Unauthorized."

Imports System.Collections.ObjectModel

Namespace MYOB.AccountRight.SDK

    ''' <summary>One error reported by AccountRight for a request.</summary>
    Public Class ApiError
        Public Sub New(ByVal name As String, ByVal message As String, ByVal additionalDetails As String, ByVal errorCode As Integer)
            Me.Name = name
            Me.Message = message
            Me.AdditionalDetails = additionalDetails
            Me.ErrorCode = errorCode
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property Message As String
        Public ReadOnly Property AdditionalDetails As String
        Public ReadOnly Property ErrorCode As Integer
    End Class

    ''' <summary>
    ''' AccountRight answered with an HTTP error. Errors is Nothing unless AccountRight listed what
    ''' was wrong with the request (a 400 on an insert or update).
    ''' </summary>
    Public Class ApiCommunicationException
        Inherits Exception

        Public Sub New(ByVal message As String, ByVal innerException As Exception, Optional ByVal errors As IList(Of ApiError) = Nothing)
            MyBase.New(message, innerException)
            If errors IsNot Nothing Then Me.Errors = New ReadOnlyCollection(Of ApiError)(errors)
        End Sub

        Public ReadOnly Property Errors As IList(Of ApiError)

        ''' <summary>An HTTP failure with the status code and reason AccountRight would send.</summary>
        Friend Shared Function Status(ByVal code As Integer, ByVal reason As String, Optional ByVal errors As IList(Of ApiError) = Nothing) As ApiCommunicationException
            Dim text As String = "The remote server returned an error: (" & code & ") " & reason & "."
            Dim inner As New WebException(text, New WebException(text), WebExceptionStatus.ProtocolError, Nothing)
            Return New ApiCommunicationException("An error occurred while sending the request.", inner, errors)
        End Function

        Friend Shared Function Unauthorized() As ApiCommunicationException
            Return Status(401, "Unauthorized")
        End Function

        Friend Shared Function NotFound() As ApiCommunicationException
            Return Status(404, "Not Found")
        End Function

        Friend Shared Function BadRequest(ByVal errors As IList(Of ApiError)) As ApiCommunicationException
            Return Status(400, "Bad Request", errors)
        End Function

        Friend Shared Function BadRequest(ByVal detail As String, ByVal message As String) As ApiCommunicationException
            Return Status(400, "Bad Request", New List(Of ApiError) From {New ApiError("BadRequest", message, detail, 400)})
        End Function
    End Class

    ''' <summary>An operation the company file could not carry out (e.g. it could not be written).</summary>
    Public Class ApiOperationException
        Inherits Exception

        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

    ''' <summary>The SDK refused to send an entity that lacks what AccountRight requires.</summary>
    Public Class ApiValidationException
        Inherits Exception

        Public Sub New(ByVal message As String, ByVal errors As IList(Of ApiError))
            MyBase.New(message, New InvalidOperationException(message))
            Me.Errors = New ReadOnlyCollection(Of ApiError)(errors)
        End Sub

        Public ReadOnly Property Errors As IList(Of ApiError)
    End Class

End Namespace
