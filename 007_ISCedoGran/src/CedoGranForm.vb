Imports OmniaIS.ProGeo
Imports Microsoft.VisualBasic.FileIO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CedoGranForm
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents c_fald As OmniaIS.CtrGriStringhe

#Region "Variabili"

    ''' <summary>
    ''' Riferimento al database
    ''' </summary>
    ''' <remarks></remarks>
    Private m_db As DBCedoGran
#End Region

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing unless the designer added a component that needs it, so it is
        ' checked before use. When disposing is False the call comes from the finalizer, and
        ' managed objects must not be touched because they may already be finalized.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call must run on both paths, including the finalizer one, so the window handle
        ' and the child controls are always released. It comes last so the components container is
        ' disposed before the form itself.
        MyBase.Dispose(disposing)
    End Sub

End Class
