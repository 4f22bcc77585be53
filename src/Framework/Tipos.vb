Namespace Global.SOLROTIA.Framework.Tipos

    ''' <summary>
    ''' What frmAyuda lists for the user to pick from.
    ''' </summary>
    Public Enum eAyuda
        Personal
    End Enum

End Namespace
