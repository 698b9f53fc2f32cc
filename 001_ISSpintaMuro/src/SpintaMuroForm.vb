' Holds the designer-managed half of a Windows Forms window: it frees the form's component
' container on disposal and keeps WithEvents references to a command-queue control, tool-strip
' menu items, separators and text boxes, plus a private DBSpintaMuro field.
Imports OmniaIS.AppCodaComandi
Imports OmniaIS.AppEsterni
Imports OmniaIS.AppMsgMessageBox
Imports OmniaIS.CtrMiniCad
Imports OmniaIS.ProGeo

Imports OmniaIS

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SpintaMuroForm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not during finalization,
        ' and only if the designer created a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's window handle and child controls are
        ' freed even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to this control's events.
    ''' </summary>
    Friend WithEvents c_cmd_coda As OmniaIS.AppCodaComandi
    Friend WithEvents c_menu_info_ifas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_cmcad_gri As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_cmcad_grix As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents c_cmcad_griy As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents c_cmcad_grix0 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents c_cmcad_griy0 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents c_menu_imp_cmdanntut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_imp_cmdannult As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_menu_imp_opzrel As System.Windows.Forms.ToolStripMenuItem

    'flagLayoutEventOff

    'Vecchio stato della windows (x ripristino)

    Private m_db As DBSpintaMuro

End Class
