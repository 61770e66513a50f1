Namespace KGTrayObjects
    Partial Public Class wDcmRes
        ' Downcomer volume that pctVolume is taken against.
        Private cBackupVol As Double
        Public Property BackupVol() As Double
            Get
                BackupVol = cBackupVol
            End Get
            Set(ByVal value As Double)
                cBackupVol = value
            End Set
        End Property
    End Class
End Namespace
