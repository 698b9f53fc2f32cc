''' <summary>
''' The main window of IS PaliElas, titled after the running program.
''' </summary>
Public Class PaliElasForm
    Inherits Form

    Public Sub New()
        Me.Text = g_dp.IntestazioneProgramma()
    End Sub

End Class
