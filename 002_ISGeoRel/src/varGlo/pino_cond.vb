' Holds a shared release identifier as a string constant.
Namespace varGlo
Module pino_cond
    Public Const RELEASE_CORRENTE As String = "19"
End Module
End Namespace
