' Holds two private numeric helpers: one scales a ratio by a square root, the other multiplies the
' converter's Pi by size squared over a pooled constant.
Namespace BelviTra
Partial Public Class PkCalc1
    Private _unitConverter As VelteRio.UConv
    Private Function ScaleRatioBySqrt(ByVal numerator As Double, ByVal denominator As Double, ByVal radicand As Double) As Double
        Return numerator / denominator * Math.Sqrt(radicand)
    End Function
    Private Function CircleAreaScaled(ByVal size As Double) As Double
        ' Needs _unitConverter assigned beforehand, since this class part never sets it.
        Return _unitConverter.Pi * size * size / Support.ConstantPool.bi(52)
    End Function
End Class
End Namespace
