''' <summary>
''' Modal dialog that shows five check boxes through read/write Boolean properties: the caller sets
''' them before showing the dialog and reads them afterwards, each getter and setter going straight
''' to one check box. The OK and Cancel buttons set the matching DialogResult and close, so the
''' caller can tell confirmation from cancellation by the value ShowDialog returns.
''' </summary>
Public Class DlgProponiCasi

  Friend Property CasGeneraDM88 As Boolean
    Get
      Return c_gen_dm88.Checked
    End Get
    Set(value As Boolean)
      c_gen_dm88.Checked = value
    End Set
  End Property

  Friend Property CasGeneraNTC08Approccio1 As Boolean
    Get
      Return c_gen_ntc08app1.Checked
    End Get
    Set(value As Boolean)
      c_gen_ntc08app1.Checked = value
    End Set
  End Property

  Friend Property CasGeneraNTC08Approccio2 As Boolean
    Get
      Return c_gen_ntc08app2.Checked
    End Get
    Set(value As Boolean)
      c_gen_ntc08app2.Checked = value
    End Set
  End Property

    Friend Property CasGeneraNTC18Approccio2 As Boolean
        Get
            Return c_gen_ntc18app2.Checked
        End Get
        Set(value As Boolean)
            c_gen_ntc18app2.Checked = value
        End Set
    End Property

    Friend Property CasEliminaEsistenti As Boolean
    Get
      Return c_eli_esi.Checked
    End Get
    Set(value As Boolean)
      c_eli_esi.Checked = value
    End Set
  End Property

  Private Sub c_ok_Click(sender As System.Object, e As System.EventArgs) Handles c_ok.Click
    ' DialogResult is set before Close so that ShowDialog returns OK to the caller, which can then
    ' read the check box properties.
    DialogResult = Windows.Forms.DialogResult.OK
    Close()
  End Sub

  Private Sub c_annulla_Click(sender As System.Object, e As System.EventArgs) Handles c_annulla.Click
    DialogResult = Windows.Forms.DialogResult.Cancel
    Close()
  End Sub

End Class
