' Designer-side part of a Windows Forms dialog. It declares the controls as WithEvents fields: two
' tab pages, each with a column panel holding numbered CtrPanTendina/Panel pairs, plus grids,
' buttons, option controls and combo boxes. It also holds a private DBCarTer database reference.
' Dispose releases the designer's component container and then the base form.
Imports OmniaIS.ProGeo

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class GeoRelForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the components throws, so the
        ' form's own handle is still released.
        Try
            ' Components are released only on an explicit Dispose (disposing True), not from the
            ' finalizer; components stays Nothing when no designer component needed a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses anywhere in this partial class bind to these controls'
    ''' events. Reassigning a field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents c_cpt As OmniaIS.CtrGriStringhe
    ''' <summary>
    ''' Tab page fields pair with their content by suffix: _par with c_colpar, c_tenpar0/1 and
    ''' c_panpar0/1; _ana with the ana0 to ana2 set.
    ''' </summary>
    Friend WithEvents c_tabctr_par As System.Windows.Forms.TabPage
    Friend WithEvents c_colpar As OmniaIS.CtrPanColonna
    Friend WithEvents c_tenpar0 As OmniaIS.CtrPanTendina
    Friend WithEvents c_panpar0 As System.Windows.Forms.Panel
    Friend WithEvents c_metspt_wiz As System.Windows.Forms.Button
    Friend WithEvents c_metspt As OmniaIS.CtrGriStringhe
    Friend WithEvents c_tenpar1 As OmniaIS.CtrPanTendina
    Friend WithEvents c_panpar1 As System.Windows.Forms.Panel
    Friend WithEvents c_metcpt_wiz As System.Windows.Forms.Button
    Friend WithEvents c_metcpt As OmniaIS.CtrGriStringhe
    Friend WithEvents c_spt_ds As OmniaIS.CtrDatiStrumentoSpt
    Friend WithEvents c_cpt_ds As OmniaIS.CtrDatiStrumentoCpt
    Friend WithEvents c_tabctr_ana As System.Windows.Forms.TabPage
    Friend WithEvents c_colana As OmniaIS.CtrPanColonna
    Friend WithEvents c_tenana0 As OmniaIS.CtrPanTendina
    Friend WithEvents c_panana0 As System.Windows.Forms.Panel
    Friend WithEvents c_tenana1 As OmniaIS.CtrPanTendina
    Friend WithEvents c_panana1 As System.Windows.Forms.Panel
    Friend WithEvents c_tenana2 As OmniaIS.CtrPanTendina
    Friend WithEvents c_panana2 As System.Windows.Forms.Panel
    Friend WithEvents c_opzsta As OmniaIS.CtrIntOpzStatistica
    Friend WithEvents c_opzspt As OmniaIS.CtrIntOpzCalcoloSpt
    Friend WithEvents c_opzcpt As OmniaIS.CtrIntOpzCalcoloCpt
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents c_opzscp As System.Windows.Forms.ComboBox
    Friend WithEvents c_opzscc As System.Windows.Forms.ComboBox

    '******************************************************************************
    '* Indica se gli eventi sono disattivi.                                       *
    '******************************************************************************

    '******************************************************************************
    '* Stato della finestra (Normale, Ridotta, Massimizzata)                      *
    '******************************************************************************

    '******************************************************************************
    '* Database.                                                                  *
    '******************************************************************************
    Private m_db As DBCarTer

End Class
