Option Strict Off
Option Explicit On

Namespace KGKOYSupport
''' <summary>Names the efficiency window's callers use and nothing else holds.</summary>
Public Module Constants
    ' Equipment type under which the graph title is stored in the loadings (the loadings keep one title per load).
    Public Const CNST_CONVERT_WT As String = ""
End Module
End Namespace
