' Declares the designer-held half of a Windows Forms form: its child controls, menu and
' context-menu items, status labels, and a few private state fields, along with the override that
' disposes the designer component container. Every control is a Friend WithEvents field, so any
' Handles clause in the class can bind to its events. Assigning a new object to one of these
' fields moves those handlers to the new instance. Dispose frees the container's components only
' on an explicit dispose, then always passes control to the base form.
Imports System.Windows.Forms
Imports OmniaIS
Imports OmniaIS.ProGeo

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PaliSolForm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can be Nothing when no non-visual components were registered, and the test
        ' guards against calling Dispose on Nothing. When disposing is False, the call comes from
        ' finalization, so other managed objects are left alone because they may already be
        ' finalized.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case, even when components is Nothing or disposing is False, so the base
        ' form still releases its window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access lets other code in the same assembly reach these controls directly, not only
    ''' this form's own code.
    ''' </summary>
    Friend WithEvents c_sol_x0 As OmniaIS.CtrNumero
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents c_sol As OmniaIS.CtrGriStringhe
    Friend WithEvents c_menu_sep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_menu_file_esppali As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_pal_svu As System.Windows.Forms.Button
    Friend WithEvents c_sol_svu As System.Windows.Forms.Button
    Friend WithEvents c_status_info As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents c_status_mouse As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents c_msg_box As OmniaIS.AppMsgMessageBox
    Friend WithEvents c_tool_sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_tool_inp_lab As System.Windows.Forms.ToolStripLabel
    Friend WithEvents c_tool_inp_txt As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents c_cmd_coda As OmniaIS.AppCodaComandi
    ''' <summary>
    ''' The items prefixed c_cmcad belong to this strip, including the four ToolStripTextBox entries
    ''' c_cmcad_grix through c_cmcad_griy0 hosted inside the menu.
    ''' </summary>
    Friend WithEvents c_cmcad As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents c_cmcad_ott As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_cmcad_rid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_cmcad_zoomin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_cmcad_zoomout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_cmcad_tra As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_file_espdolsv As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents c_menu_imp_cmdpalagp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_imp_cmdpalags As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_menu_imp_cmdpaleli As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Each control set suffixed pal has a sol twin: one tab page, one CtrPanColonna and two
    ''' CtrPanTendina/Panel pairs, numbered 0 and 1.
    ''' </summary>
    Friend WithEvents c_tabctr As System.Windows.Forms.TabControl
    Friend WithEvents c_tabctr_pal As System.Windows.Forms.TabPage
    Friend WithEvents c_tabctr_sol As System.Windows.Forms.TabPage
    Friend WithEvents c_colpal As OmniaIS.CtrPanColonna
    Friend WithEvents c_colsol As OmniaIS.CtrPanColonna
    Friend WithEvents c_tenpal0 As OmniaIS.CtrPanTendina
    Friend WithEvents c_panpal0 As System.Windows.Forms.Panel
    Friend WithEvents c_tenpal1 As OmniaIS.CtrPanTendina
    Friend WithEvents c_panpal1 As System.Windows.Forms.Panel
    Friend WithEvents c_tensol1 As OmniaIS.CtrPanTendina
    Friend WithEvents c_pansol1 As System.Windows.Forms.Panel
    Friend WithEvents c_tensol0 As OmniaIS.CtrPanTendina
    Friend WithEvents c_pansol0 As System.Windows.Forms.Panel
    Friend WithEvents c_menu_imp_cmdpaldia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_imp_cmdpallun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_imp_opzrel As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Friend, so code elsewhere in the assembly can set it. A Boolean field starts as False, so
    ''' events are not suppressed until code sets it.
    ''' </summary>
    Friend m_evoff As Boolean               'evita evento durante OFF
    ''' <summary>
    ''' Until it is assigned, this enum field holds its default value 0, which is
    ''' FormWindowState.Normal.
    ''' </summary>
    Private m_wsold As Windows.Forms.FormWindowState


    '======================================================================================================================
    'COSTRUTTORE-DISTRUTTORE
    '======================================================================================================================

    Private m_db As DBPaliSol               'DB Modello dati

End Class
