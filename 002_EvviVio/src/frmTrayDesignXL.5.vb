' Keeps one shared default form instance, creating it on first read and rebuilding it whenever the
' stored one is missing or disposed.
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports VB = Microsoft.VisualBasic
Imports TelteTia

Partial Public Class frmTrayDesignXL
    Inherits System.Windows.Forms.Form
#Region "Common Declarations"

    Public Shared Property DefInstance() As frmTrayDesignXL
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' This flag is true only while the constructor below runs.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmTrayDesignXL()
                m_InitializingDefInstance = False
            End If
            Return m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmTrayDesignXL)
            ' Any value is stored, including Nothing; a Nothing or disposed value makes the next
            ' read build a new form.
            m_vb6FormDefInstance = Value
        End Set
    End Property

#End Region
End Class
