Option Strict Off
Option Explicit On

Namespace QualaNex
    Partial Public Class clsMeshZone

        ''' <summary>
        ''' Bulk density in kg/m3, held like the other densities: the stored value (the record's
        ''' spare value beside IsBulkDensSet) while isBulkDensF is set, else the style default.
        ''' </summary>
        Public Property BulkDensKgM3() As Double
            Get
                If isBulkDensF Then
                    BulkDensKgM3 = udtZone.SpareValue
                Else
                    BulkDensKgM3 = DefaultBulkDensLbFt3(intDeviceID) * objUConv.KgM3toLbFt3CFac
                End If
            End Get
            Set(ByVal Value As Double)
                udtZone.SpareValue = Value
                If (Value > 0) And _
                   (Value <> DefaultBulkDensLbFt3(intDeviceID) * objUConv.KgM3toLbFt3CFac) Then
                    isBulkDensF = True
                    intGlobalDeviceID = 0
                Else
                    isBulkDensF = False
                End If
            End Set
        End Property

        ''' <summary>
        ''' True when the zone's mesh properties are those of style intStyleID: bulk density, wire
        ''' and fiber fractions, diameters and densities, number of fibers and layers.
        ''' </summary>
        Public Function isStyleDefault(ByVal intStyleID As Short) As Boolean
            isStyleDefault = isSame(BulkDensLbFt3, DefaultBulkDensLbFt3(intStyleID)) _
                And isSame(WtFractionWire, DefaultWtFractionWire(intStyleID)) _
                And isSame(WireDiaIn, DefaultWireDiaIn(intStyleID)) _
                And isSame(FiberDiaIn, DefaultFiberDiaIn(intStyleID)) _
                And isSame(NoOfFibers, DefaultNoOfFibers(intStyleID)) _
                And isSame(NoOfLayersOfMeshPInThickness, DefaultNoOfLayersOfMeshPInThickness(intStyleID)) _
                And isSame(WireDensLbFt3, DefaultWireDensLbFt3(intStyleID)) _
                And isSame(FiberDensLbFt3, DefaultFiberDensLbFt3(intStyleID))
        End Function

        ' Values pass through unit conversions, so they are compared to a part in ten thousand.
        Private Function isSame(ByVal a As Double, ByVal b As Double) As Boolean
            isSame = Math.Abs(a - b) <= 0.0001 * (1 + Math.Abs(b))
        End Function
    End Class
End Namespace
