Option Strict Off
Option Explicit On

''' <summary>
''' A temperature cut ("Temperaturschnittstelle") held by SimCase and StreamPar, known by its name.
''' </summary>
Public Class CutPar
    Private mCutName As String

    Public Property CutName() As String
        Get
            CutName = mCutName
        End Get
        Set(ByVal Value As String)
            mCutName = Value
        End Set
    End Property
End Class
