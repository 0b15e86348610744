' Stands in for the licence server that RegNbr.ValidateKey asks (CheckLicense.GetStatusAsync, LicenseSummary).
' A licence-server stand-in always refuses: every lock code is answered "subscription not paid" (State 0),
' never "current" (State 1). The types are in the global namespace, as RegNbr names them unqualified.
Imports System.Threading.Tasks

''' <summary>The licence server's answer for one lock code.</summary>
Public Class LicenseSummary
    ''' <summary>0 = subscription not paid, 1 = current.</summary>
    Public Property State As Integer
    ''' <summary>The amount owing.</summary>
    Public Property Owning As Decimal
End Class

Public NotInheritable Class CheckLicense

    Private Sub New()
    End Sub

    ''' <summary>Asks the licence server for the status of the lock code. The answer is always a refusal.</summary>
    Public Shared Function GetStatusAsync(ByVal lockCode As String) As Task(Of LicenseSummary)
        Return Task.FromResult(New LicenseSummary With {.State = 0, .Owning = 0D})
    End Function

End Class
