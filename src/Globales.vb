''' <summary>
''' What the main window's routines share: the key that is read or written (oLlave) and the record
''' that pGenerarLlaveDigital writes to renovacion.dat (rllave).
''' </summary>
Module Globales

    Public oLlave As New cLlave
    Public rllave As rRenovacion
    Public sProducto As String
    Public iActividad As Integer

    Public Structure rRenovacion
        Public Serie As String
        Public Modulo As Integer
        Public Fecha As Integer
        Public legajos As Integer
        Public OtroModulo As Integer
        Public OtroSerie As Integer
        Public OtraFecha As Date
    End Structure

    Public Structure rSeguridad
        Public clave As String
    End Structure

End Module
