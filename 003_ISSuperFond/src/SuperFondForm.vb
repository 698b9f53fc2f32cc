' Declares the designer-side half of a Windows Forms form as a partial class. It holds the form's
' controls and tool-strip menu items as Friend WithEvents fields, a private database manager
' field, and a Dispose override. WithEvents lets any method of the class bind to these controls'
' events through a Handles clause. Friend access lets other code in the same assembly reach each
' control directly. Dispose releases the designer's component container before handing off to the
' base Form.
Option Strict On
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SuperFondForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every WithEvents field here is backed by a property, so assigning a new instance detaches
    ''' the Handles bindings from the old control and attaches them to the new one. Assigning
    ''' Nothing leaves the handlers unbound.
    ''' </summary>
    Friend WithEvents c_tef_modg As OmniaIS.CtrNumero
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
    Friend WithEvents c_dm88_kh As OmniaIS.CtrNumero
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents c_ntc08_kh As OmniaIS.CtrNumero
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents c_dm88_sugg As System.Windows.Forms.Button
    Friend WithEvents c_ntc08_sugg As System.Windows.Forms.Button
    Friend WithEvents c_fon_sf As OmniaIS.CtrNumero
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents c_fon_sa As OmniaIS.CtrNumero
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents c_tencal4 As OmniaIS.CtrPanTendina
    Friend WithEvents c_pancal4 As System.Windows.Forms.Panel
    ''' <summary>
    ''' c_msi_met0, c_msi_met1 and c_msi_met2 exclude each other only while they share a
    ''' parent container.
    ''' </summary>
    Friend WithEvents c_msi_met0 As System.Windows.Forms.RadioButton
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents c_msi_met1 As System.Windows.Forms.RadioButton
    Friend WithEvents c_msi_met2 As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_menu_mod_tefimp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_mod_tefesp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_file_impdoltrv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_menu_imp_opzrel As System.Windows.Forms.ToolStripMenuItem

    ' stato della form
    ' DB
    Private _database As OmniaIS.ProGeo.DBSuperFond ' manager del DB

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed cleanup runs only when disposing is True, meaning an explicit Dispose call
        ' rather than the finalizer path. The Nothing check covers a form whose components
        ' container was never assigned.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call sits outside the If, so the Form's own cleanup runs whatever the value of
        ' disposing.
        MyBase.Dispose(disposing)
    End Sub

End Class
