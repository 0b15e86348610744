Option Strict On
Option Explicit On

Imports System.IO
Imports MYOB.AccountRight.SDK
Imports MYOB.AccountRight.SDK.Contracts.Version2.Contact
Imports MYOB.AccountRight.SDK.Contracts.Version2.Business

''' <summary>
''' Converts MYOB SDK exceptions into text for the user. Communication, operation and validation
''' exceptions each get their own format, and any other exception falls back to its message.
''' </summary>
Public Class SelreliaExceptionInterpreter

    ' Returns a readable error message for the exception
    Public Shared Function InterpretMYOBException(ex As Exception) As String

        Dim strError As String

        ' Communications errors
        If TypeOf ex Is ApiCommunicationException Then
            Dim exCom As ApiCommunicationException = CType(ex, ApiCommunicationException)
            ' This header is kept only when the SDK supplies an Errors list, or when no status
            ' code below matches the inner message.
            strError = "API Communication error:  " & ex.Message & vbNewLine & vbNewLine


            If exCom.Errors IsNot Nothing Then
                ' Only later entries are prefixed with a newline, so each error sits on its own
                ' line with no trailing break. For example, two errors produce the header, a blank
                ' line, then two lines.
                For e As Integer = 0 To exCom.Errors.Count - 1
                    If e = 0 Then
                        strError &= exCom.Errors(e).AdditionalDetails & " Error Code " & exCom.Errors(e).ErrorCode & ": " & exCom.Errors(e).Message
                    Else
                        strError &= vbNewLine & exCom.Errors(e).AdditionalDetails & " Error Code " & exCom.Errors(e).ErrorCode & ": " & exCom.Errors(e).Message
                    End If
                Next
            Else

                'ApiCommunicationException: An error occurred while sending the request. ---> System.Net.WebException: The remote server returned an error: (400) Bad Request. ---> System.Net.WebException: The remote server returned an error: (400) Bad Request.
                'ApiCommunicationException: An error occurred while sending the request. ---> System.Net.WebException: The remote server returned an error: (401) Unauthorized. ---> System.Net.WebException: The remote server returned an error: (401) Unauthorized.
                'ApiCommunicationException: An error occurred while sending the request. ---> System.Net.WebException: The remote server returned an error: (500) Internal Server Error. ---> System.Net.WebException: The remote server returned an error: (500) Internal Server Error.
                'ApiCommunicationException: An error occurred while sending the request. ---> System.Net.WebException: The remote server returned an error: (504) Gateway Timeout. ---> System.Net.WebException: The remote server returned an error: (504) Gateway Timeout.
                'ApiCommunicationException: An error occurred while sending the request. ---> System.Net.WebException: The remote server returned an error: (501) Gateway Timeout. ---> System.Net.WebException: The remote server returned an error: (501) Gateway Timeout.
                'ApiCommunicationException: An error occurred while sending the request. ---> System.Net.WebException: The remote server returned an error: (409) 
                'ApiCommunicationException: An error occurred while sending the request. ---> System.Net.WebException: The remote server returned an error: (404) 
                'ApiCommunicationException: An error occurred while sending the request. ---> System.Net.WebException: The remote server returned an error: (410) GONE.

                If ex.InnerException.Message.Contains("400") Then
                    strError = "Error 400: A mismatch indicates that a Nuget update is required."
                ElseIf ex.InnerException.Message.Contains("401") Then
                    strError = "Error 401: The Username or password appears to be incorrect."
                ElseIf ex.InnerException.Message.Contains("403") Then
                    strError = "Error 403: The API key is not able to process this feature."
                ElseIf ex.InnerException.Message.Contains("404") Then
                    strError = "Error 404: Unable to find the unique identifier."
                ElseIf ex.InnerException.Message.Contains("409") Then
                    strError = "Error 409: There appears to be a conflict within MYOB."
                ElseIf ex.InnerException.Message.Contains("410") Then
                    strError = "Error 410: An error indicates that a previous item no longer exists."
                ElseIf ex.InnerException.Message.Contains("500") Then
                    ' Only the 500 and 504 branches set TimeOutError. Callers that check it will
                    ' miss every other status.
                    TimeOutError = -1
                    strError = "Error 500: This is a time out error in MYOB.  You can either try again now or come back later."
                ElseIf ex.InnerException.Message.Contains("501") Then
                    strError = "Error 501: The data file may be a previous MYOB version."
                ElseIf ex.InnerException.Message.Contains("504") Then
                    TimeOutError = -1
                    strError = "Error 504: This is a time out error in MYOB.  You can either try again now or come back later."
                Else

                End If

            End If

            'Operation errors
        ElseIf TypeOf ex Is ApiOperationException Then
            Dim exOpp As ApiOperationException = CType(ex, ApiOperationException)
            ' Operation errors report only the exception message, with no per-error detail list.
            strError = "API Operation error:  " & exOpp.Message

            'Validation errors
        ElseIf TypeOf ex Is ApiValidationException Then
            Dim exVal As ApiValidationException = CType(ex, ApiValidationException)
            ' Validation errors are built the same way as communication errors: a header, a blank
            ' line, then one line per entry.
            strError = "API Validation error:  " & ex.Message & vbNewLine & vbNewLine
            If exVal.Errors IsNot Nothing Then
                For e As Integer = 0 To exVal.Errors.Count - 1
                    If e = 0 Then
                        strError &= exVal.Errors(e).AdditionalDetails & " Error Code " & exVal.Errors(e).ErrorCode & ": " & exVal.Errors(e).Message
                    Else
                        strError &= vbNewLine & exVal.Errors(e).AdditionalDetails & " Error Code " & exVal.Errors(e).ErrorCode & ": " & exVal.Errors(e).Message
                    End If
                Next

            End If

        Else

            ' Exceptions of any type not tested above end up here, including those that do not
            ' come from the SDK.
            strError = "General Error:  " & ex.Message

        End If

        Return strError

    End Function


End Class
