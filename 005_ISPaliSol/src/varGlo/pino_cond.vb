Option Explicit On
Option Strict On
Option Infer Off

Namespace varGlo
''' <summary>
''' Public members for Global variables.
''' </summary>
Module pino_cond

  ''' <summary>La release corrente.</summary>
  Friend Const RELEASE_CORRENTE As String = "19"


End Module

End Namespace
