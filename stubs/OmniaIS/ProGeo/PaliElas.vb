' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Namespace OmniaIS.ProGeo

    ''' <summary>
    ''' The options of IS PaliElas. Its window reads none of them yet, so the category holds no
    ''' parameter.
    ''' </summary>
    Public Class ModPaliElasOpzioni

        Public Shared Function CreaParametriDefault() As PrmParametri
            Return New PrmParametri("Opzioni IS PaliElas")
        End Function

    End Class

End Namespace
