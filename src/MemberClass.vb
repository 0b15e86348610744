''' <summary>
''' One member row of a report. The report modules (ReportANNIV, ReportASSOC, ReportCSHST,
''' ReportDATEQ, ReportGROUPS, ReportMTP, ReportNOTES) only create and re-create their
''' List(Of MemberClass) per run and declare a MemberLine/objMember of this type; none of them
''' reads or sets a member of it, so it holds no fields.
''' </summary>
Public Class MemberClass

End Class
