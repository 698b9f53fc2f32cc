' Declares the designer half of a Windows Forms window: the fields that hold its child controls,
' menus, file dialogs and tooltip, the disposal override, and a database object kept as form
' state. The Imports let OmniaIS and IS_Esterni types be used unqualified, although the fields
' here still spell out OmniaIS. Every control field is WithEvents, so handler methods in the other
' part of the partial class can bind through Handles clauses. Disposal releases the components
' container first and then hands over to the base Form.
Imports OmniaIS
Imports IS_Esterni

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CedoEdoForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only when disposing is True, that is, on an explicit Dispose
        ' call, because on the finalizer path they may already have been collected. The Nothing
        ' test covers a form whose designer code never created the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths and after the container, so the form's handle and child
        ' controls are released even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend scope lets other code in the same assembly reach these controls directly. Assigning a
    ''' new instance to a WithEvents field detaches Handles-bound handlers from the old instance and
    ''' attaches them to the new one.
    ''' </summary>
    Friend WithEvents c_car_hy As OmniaIS.CtrNumero
    Friend WithEvents c_car_bx As OmniaIS.CtrNumero
    Friend WithEvents c_aprifile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents c_salvafile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents c_car_eli As System.Windows.Forms.Button
    Friend WithEvents c_car_agg As System.Windows.Forms.Button
    Friend WithEvents c_menu_file_antestam As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Windows Forms makes these two radio buttons mutually exclusive only when they share the same
    ''' parent control.
    ''' </summary>
    Friend WithEvents c_car_tc1 As System.Windows.Forms.RadioButton
    Friend WithEvents c_car_tc0 As System.Windows.Forms.RadioButton
    Friend WithEvents c_car_r As OmniaIS.CtrNumero
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents c_car_svu As System.Windows.Forms.Button
    Friend WithEvents c_status_info As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents c_status_mouse As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents c_msg_box As OmniaIS.AppMsgMessageBox
    Friend WithEvents c_colstr As OmniaIS.CtrPanColonna
    Friend WithEvents c_tenstr0 As OmniaIS.CtrPanTendina
    Friend WithEvents c_panstr0 As System.Windows.Forms.Panel
    Friend WithEvents c_tenstr1 As OmniaIS.CtrPanTendina
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents c_fal_gw As OmniaIS.CtrNumero
    Friend WithEvents c_panstr1 As System.Windows.Forms.Panel
    Friend WithEvents c_tenstr2 As OmniaIS.CtrPanTendina
    Friend WithEvents c_panstr2 As System.Windows.Forms.Panel
    Friend WithEvents c_colfon As OmniaIS.CtrPanColonna
    Friend WithEvents c_tenfon0 As OmniaIS.CtrPanTendina
    Friend WithEvents c_tenfon1 As OmniaIS.CtrPanTendina
    Friend WithEvents c_panfon0 As System.Windows.Forms.Panel
    Friend WithEvents c_panfon1 As System.Windows.Forms.Panel
    Friend WithEvents c_cmcad As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents c_cmcad_ott As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_cmcad_rid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_cmcad_zoomin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_cmcad_zoomout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_cmcad_tra As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_cmd_coda As OmniaIS.AppCodaComandi
    Friend WithEvents c_tool_sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_tool_inp_lab As System.Windows.Forms.ToolStripLabel
    Friend WithEvents c_tool_inp_txt As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents c_menu_info_ifas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_cmcad_gri As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These ToolStripTextBox items sit inside the context menu, so values can be typed straight
    ''' into the open menu rather than into a separate dialog.
    ''' </summary>
    Friend WithEvents c_cmcad_grix As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents c_cmcad_griy As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents c_cmcad_grix0 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents c_cmcad_griy0 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents c_menu_imp_cmdanntut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_imp_cmdannult As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The same rule applies as for the other radio pair: exclusivity depends on a shared parent.
    ''' </summary>
    Friend WithEvents c_mvMCalc4 As System.Windows.Forms.RadioButton
    Friend WithEvents c_mvMCalc3 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' A ToolTip attaches hint text to other controls through its SetToolTip method rather than
    ''' through a property on each control.
    ''' </summary>
    Friend WithEvents c_tip As System.Windows.Forms.ToolTip
    Friend WithEvents c_menu_imp_opzrel As System.Windows.Forms.ToolStripMenuItem

    '/////////////////////////////////////////////////////////////////////////////////////
    '// ..............................STATO DELLA FORM 
    '/////////////////////////////////////////////////////////////////////////////////////
    ''' <summary>
    ''' m_db starts as Nothing, and any member access before it is assigned throws
    ''' NullReferenceException.
    ''' </summary>
    Private m_db As OmniaIS.ProGeo.DBCedoEdo
End Class
