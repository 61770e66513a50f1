Option Strict Off
Option Explicit On

Namespace QualaNex
Partial Public Class clsFBED
    ' Whether bed density and bed thickness of design intDIndex were entered rather than defaulted.
    Public ReadOnly Property isBedDensFx(ByVal intDIndex As Short) As Boolean
        Get
            isBedDensFx = myFBEDParam(intDIndex).BedDensIsSet
        End Get
    End Property

    Public ReadOnly Property isBedThickFx(ByVal intDIndex As Short) As Boolean
        Get
            isBedThickFx = myFBEDParam(intDIndex).BedThickIsSet
        End Get
    End Property
End Class
End Namespace
