' Holds the current release identifier as a module-level constant string.
Namespace varGlo
Module pino_cond
    Friend Const RELEASE_CORRENTE As String = "19"
End Module
End Namespace
