' Stands in for Microsoft.Office.Core (Office's shared library), which the program only imports
' (ReportLabels.vb). It must hold no type named Constants, which would make ReportLabels' use of
' Excel's Constants ambiguous.
Namespace Microsoft.Office.Core

    ''' <summary>Holds the namespace in the assembly so the program's Imports finds it; nothing uses it.</summary>
    Friend NotInheritable Class OfficeCoreNamespace
    End Class

End Namespace
