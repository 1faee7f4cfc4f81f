''' <summary>
''' Holds a product name, module enable flags, per-module license counts, an expiry string, a Valida
''' flag and a Legajos count as public fields, which Inicializar resets to defaults.
''' </summary>
Public Class cLlave

    Public Producto As String
    Public ModuloAsistenciaCC As Boolean
    Public ModuloAccesosCC As Boolean
    Public ModuloComedorCC As Boolean
    Public AsisXXI As Boolean
    Public ChekinXXI As Boolean
    Public F22net As Boolean

    Public LicenciasSistemaCC As Integer
    Public licenciasComunicacionCC As Integer
    Public licenciasAsistenciaCC As Integer
    Public LicenciasAccesosCC As Integer
    Public licenciasComedorCC As Integer

    Public Vencimiento As String
    Public Valida As Boolean

    Public Legajos As Integer


    ''' <summary>
    ''' Turns every module flag off, sets the system and communication license counts to 1 and the
    ''' rest to 0, and leaves Vencimiento unchanged, so it keeps any earlier value.
    ''' </summary>
    Sub Inicializar()

        Producto = "Cronos Control"
        ModuloAsistenciaCC = False
        ModuloAccesosCC = False
        ModuloComedorCC = False

        AsisXXI = False
        F22net = False
        ChekinXXI = False


        LicenciasSistemaCC = 1
        licenciasComunicacionCC = 1
        licenciasAsistenciaCC = 0
        LicenciasAccesosCC = 0
        licenciasComedorCC = 0

        Valida = False

        Legajos = 0

    End Sub

End Class
