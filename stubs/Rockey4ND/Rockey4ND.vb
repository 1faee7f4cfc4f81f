' Stand-in for the USB protection key and its class Rockey4NDClass.Rockey4ND. There is no device:
' one simulated key, plugged in by default, is shared by every Rockey4ND object of the process and
' keeps what is written to it while the program runs. It starts blank: module flags at 0 and
' 1024 bytes of memory at 0.

Namespace Rockey4NDClass

    ''' <summary>The result codes the stand-in returns; 0 is success.</summary>
    Public Enum Ry4Result As UShort
        Success = 0
        KeyNotFound = 1
        KeyNotOpened = 2
        AddressOutOfRange = 3
        UnknownCommand = 4
    End Enum

    Public Class Rockey4ND

        Private Const TAMANO_MEMORIA As Integer = 1024
        Private Const CANTIDAD_MODULOS As Integer = 64
        Private Const ID_HARDWARE As UInteger = &H4E44A51UI

        ''' <summary>Whether the key is plugged in. A test's own call may unplug it.</summary>
        Public Shared Property Conectada As Boolean = True

        Private Shared ReadOnly memoria(TAMANO_MEMORIA - 1) As Byte
        Private Shared ReadOnly modulos(CANTIDAD_MODULOS - 1) As UShort
        Private Shared handleAbierto As UInteger
        Private Shared ultimoHandle As UInteger

        ''' <summary>
        ''' Runs one command on the key. 1 finds it (lp1 gets the hardware id); 3 opens the key whose
        ''' hardware id is in lp1 (handle set); 4 closes it; 5 reads p2 bytes from address p1 into
        ''' buffer; 6 writes the first p2 bytes of buffer at address p1; 11 sets module p1 to p2;
        ''' 12 reads module p1 into p2. The form's locals are one off: its p1 is the command, so
        ''' its p2 and p3 are these p1 and p2.
        ''' </summary>
        Public Function Rockey(ByRef comando As UShort, ByRef handle As UInteger, ByRef lp1 As UInteger, ByRef lp2 As UInteger,
                               ByRef p1 As UShort, ByRef p2 As UShort, ByRef p3 As UShort, ByRef p4 As UShort,
                               ByRef buffer As Byte()) As UShort
            If Not Conectada Then
                Return Ry4Result.KeyNotFound
            End If
            Select Case comando
                Case 1
                    lp1 = ID_HARDWARE
                    Return Ry4Result.Success
                Case 3
                    If lp1 <> ID_HARDWARE Then
                        Return Ry4Result.KeyNotFound
                    End If
                    ultimoHandle += 1UI
                    handleAbierto = ultimoHandle
                    handle = handleAbierto
                    Return Ry4Result.Success
                Case 4, 5, 6, 11, 12
                    If handle = 0 OrElse handle <> handleAbierto Then
                        Return Ry4Result.KeyNotOpened
                    End If
            End Select
            Select Case comando
                Case 4
                    handleAbierto = 0
                Case 5, 6
                    If p1 + CInt(p2) > TAMANO_MEMORIA OrElse p2 > buffer.Length Then
                        Return Ry4Result.AddressOutOfRange
                    End If
                    If comando = 5 Then
                        Array.Copy(memoria, p1, buffer, 0, p2)
                    Else
                        Array.Copy(buffer, 0, memoria, p1, p2)
                    End If
                Case 11, 12
                    If p1 >= CANTIDAD_MODULOS Then
                        Return Ry4Result.AddressOutOfRange
                    End If
                    If comando = 11 Then
                        modulos(p1) = p2
                    Else
                        p2 = modulos(p1)
                    End If
                Case Else
                    Return Ry4Result.UnknownCommand
            End Select
            Return Ry4Result.Success
        End Function

    End Class

End Namespace
