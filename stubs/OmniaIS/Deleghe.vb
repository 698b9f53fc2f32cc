' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Namespace OmniaIS.App

    ''' <summary>
    ''' Builds the default parameters of the named category of global parameters, or Nothing for a
    ''' name it does not know.
    ''' </summary>
    Public Delegate Function GeneraParametriDefault(ByVal nomcat As String) As OmniaIS.PrmParametri

End Namespace

Namespace OmniaIS.Deleg

    ''' <summary>
    ''' A procedure on a file name, such as the program's own save and open.
    ''' </summary>
    Public Delegate Sub SubStr(ByVal s As String)

End Namespace

Namespace OmniaIS.Rel

    ''' <summary>
    ''' Builds the report of the current model.
    ''' </summary>
    Public Delegate Function GeneraRelazione() As OmniaIS.RelRelazione

End Namespace

Namespace OmniaIS.Err

    Public Enum LivelloErrore
        Errore
        ' IS CedoGran: an error that ends the command it comes from.
        BloccoComando
    End Enum

End Namespace

Namespace OmniaIS

    ''' <summary>
    ''' Receives the errors of an operation.
    ''' </summary>
    Public Interface IErrAscoltatore
        Sub Errore(ByVal msg As String, ByVal livello As Err.LivelloErrore)
    End Interface

End Namespace
