' Holds the current release number as a string constant.
Namespace varGlo
Module pino_cond
    Friend Const RELEASE_CORRENTE As String = "19"
End Module
End Namespace
