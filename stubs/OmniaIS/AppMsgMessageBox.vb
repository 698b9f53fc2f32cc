' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Imports System.ComponentModel

Namespace OmniaIS

    ''' <summary>
    ''' Shows errors to the user in a message box.
    ''' </summary>
    Public Class AppMsgMessageBox
        Inherits Component
        Implements IErrAscoltatore

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub Errore(ByVal msg As String, ByVal livello As Err.LivelloErrore) Implements IErrAscoltatore.Errore
            MessageBox.Show(msg, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

    End Class

End Namespace
