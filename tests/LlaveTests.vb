''' <summary>The jobs that read, program, migrate and wipe the key, each on a blank stand-in key.</summary>
Public Class LlaveTests

    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so every test starts on the shared key, plugged
    ''' in, with all 64 flags and all 1024 bytes at 0. Tests run one at a time, so no other test
    ''' changes the key meanwhile.
    ''' </summary>
    Public Sub New()
        LlaveEnBlanco()
    End Sub

    ''' <summary>Programs the key through the window's Grabar: Asistencia 3, Accesos 2, Comedor 1, Asis XXI expiring in 90 days.</summary>
    Private Shared Sub Grabar(f As formPrincipal)
        ' Counts of 3, 2 and 1 add up to 6. The window puts that sum in Sistema and in
        ' Comunicacion, and GrabarEscribeCantidadesVencimientoYModulos expects "0006" at 0x08 and
        ' at 0x10.
        f.iAsistencia.Value = 3
        f.iAccesos.Value = 2
        f.iComedor.Value = 1
        ' Checking Asis XXI enables the expiry box. Checking that box then puts today plus 90 days
        ' in the date.
        f.chkAsisXXI.Checked = True
        f.chkVencimiento.Checked = True
        f.ToolStripButton1.PerformClick()
    End Sub

    <Fact>
    Public Sub LeerUnaLlaveEnBlancoLaDaPorInvalida()
        Using f = AbrirVentana()
            ' A blank key is still found and reports a numeric serial, but with no module flag set
            ' the last log line calls it invalid.
            ClickEnBarra(f, "btnLeerLlave")
            Assert.Equal("Lectura de llave", Lineas(f)(0))
            Assert.Matches("^  >> Llave CRONOS encontrada\. Serie: \d+$", Lineas(f)(1))
            Assert.Equal("LLAVE FISICA INVALIDA", Lineas(f).Last)
        End Using
    End Sub

    <Fact>
    Public Sub LeerSinLlaveAvisaQueNoLaEncontro()
        ' While unplugged, every Rockey call returns KeyNotFound. The Finally plugs the key back
        ' in even when an assert fails.
        Rockey4ND.Conectada = False
        Try
            Using f = AbrirVentana()
                ClickEnBarra(f, "btnLeerLlave")
                ' All four lines are compared exactly and in order, so any change to the window's
                ' wording breaks this test.
                Assert.Equal({"Lectura de llave", " >> No se encontro ninguna llaver CRONOS", " >> en ningun puerto USB", "LLAVE FISICA INVALIDA"}, Lineas(f))
            End Using
        Finally
            Rockey4ND.Conectada = True
        End Try
    End Sub

    <Fact>
    Public Sub GenerarConLlaveInvalidaAvisaYNoEscribeNiBorraNada()
        Using f = AbrirVentana()
            ' The program's version is valid, so only the key check can fail. The fresh folder
            ' ensures no renovacion.dat from another test is already there.
            f.txtArchivo.Text = CopiaEnCarpetaNueva(ProgramaValido)
            ' The warning is modal, so ConDialogo closes it from its timer. Without that, the
            ' click would not return.
            Dim titulo = ConDialogo(Sub(aviso) aviso.Close(), Sub() ClickEnBarra(f, "btnGenerarDigital"))
            Assert.Equal("Validacion de llave fisica", titulo)
            Assert.Contains("  >> Version Cronos XXI = 10.1.0.0 -> VALIDA", Lineas(f))
            Assert.Equal("LLAVE FISICA INVALIDA", Lineas(f).Last)
            ' An invalid key writes neither renovacion.dat next to the program nor flag 6, the
            ' flag that reading later reports as migrated.
            Assert.False(IO.File.Exists(IO.Path.Combine(IO.Path.GetDirectoryName(f.txtArchivo.Text), "renovacion.dat")))
            Assert.Equal(0US, Flag(6))
        End Using
    End Sub

    <Fact>
    Public Sub GrabarEscribeCantidadesVencimientoYModulos()
        ' Flags 0x0E, 0x0C and 0x0F are set first so the test can show that Grabar clears them
        ' while it sets its own six.
        Llave(11, &HE, 1)
        Llave(11, &HC, 1)
        Llave(11, &HF, 1)
        Using f = AbrirVentana()
            Grabar(f)
            Assert.Equal("Fin de grabacion: Se cierra edicion de llave Rocky4ND", Lineas(f).Last)
            ' Each count is kept as four ASCII digits: Asistencia at 0x20, Accesos at 0x18,
            ' Comedor at 0x28, and the sum 6 at both 0x08 and 0x10.
            Assert.Equal("0003", Memoria(&H20, 4))
            Assert.Equal("0002", Memoria(&H18, 4))
            Assert.Equal("0001", Memoria(&H28, 4))
            Assert.Equal("0006", Memoria(&H8, 4))
            Assert.Equal("0006", Memoria(&H10, 4))
            ' The expiry is kept as eight ASCII digits, yyyyMMdd, from address 0.
            Assert.Equal(Today.AddDays(90).ToString("yyyyMMdd"), Memoria(0, 8))
            For Each modulo As UShort In {4, 3, 5, 1, 2, &HD}
                Assert.Equal(1US, Flag(modulo))
            Next
            For Each modulo As UShort In {&HE, &HC, &HF}
                Assert.Equal(0US, Flag(modulo))
            Next

            ' Reading the key back after Grabar must show each module active and no invalid line.
            ClickEnBarra(f, "btnLeerLlave")
            Assert.Contains("  >> CRONOS XXI - AsisXXI: ACTIVO", Lineas(f))
            Assert.Contains("    >> (byte 0 a 8) Vencimiento AsisXXI: " & Today.AddDays(90).ToString("yyyyMMdd"), Lineas(f))
            Assert.Contains("  >> CRONOS CONTROL - Modulo Asistencia ACTIVO", Lineas(f))
            Assert.Contains("  >> CRONOS CONTROL - Modulo Accesos: ACTIVO", Lineas(f))
            Assert.Contains("  >> CRONOS CONTROL - Modulo Comedor ACTIVO", Lineas(f))
            Assert.DoesNotContain("LLAVE FISICA INVALIDA", Lineas(f))
        End Using
    End Sub

    <Fact>
    Public Sub BlanquearApagaLosModulosYMarcaLaLlaveMigrada()
        Using f = AbrirVentana()
            Grabar(f)
            ' All 1024 bytes are saved so the test can show that the wipe changes flags only, not
            ' memory.
            Dim antes = Memoria(0, 1024)
            ' Clearing the log makes Last refer to the wipe's own lines.
            f.lvResultados.Items.Clear()
            f.pBlanquearLlaveFisica()
            Assert.Equal("  >> Reset de llave ok", Lineas(f).Last)
            For Each modulo As UShort In {4, 3, 5, 1, 2, &HD}
                Assert.Equal(0US, Flag(modulo))
            Next
            ' Flag 6 at 1 is what the next read reports as "migrada a DIGITAL".
            Assert.Equal(1US, Flag(6))
            Assert.Equal(antes, Memoria(0, 1024))

            ClickEnBarra(f, "btnLeerLlave")
            Assert.Contains("  >> Esta llave fue migrada a DIGITAL", Lineas(f))
        End Using
    End Sub

    <Fact>
    Public Sub GenerarLlaveDigitalEscribeRenovacionJuntoAlPrograma()
        ' A blank key sets no module, so the record and sProducto keep what an earlier test generated.
        Globales.rllave = Nothing
        Globales.sProducto = Nothing
        Using f = AbrirVentana()
            f.txtArchivo.Text = CopiaEnCarpetaNueva(ProgramaViejo)
            ' From a blank key the written record holds module 0, legajos 0 and Fecha 99999999.
            f.pLeerLlaveRockey()
            f.pGenerarLlaveDigital()
            ' Serie must equal this machine's identity, the first line of /etc/machine-id, which
            ' is answered as the Win32_BIOS SerialNumber.
            Dim serie = IO.File.ReadAllLines("/etc/machine-id")(0).Trim()
            Dim archivo = IO.Path.Combine(IO.Path.GetDirectoryName(f.txtArchivo.Text), "renovacion.dat")
            Dim registro As Globales.rRenovacion = Nothing
            ' The file is read back with FileGet into rRenovacion, so the structure's layout must
            ' match how the record was written.
            FileOpen(1, archivo, OpenMode.Binary, OpenAccess.Read)
            FileGet(1, registro)
            FileClose(1)
            Assert.Equal(serie, registro.Serie)
            Assert.Equal(0, registro.Modulo)
            Assert.Equal(99999999, registro.Fecha)
            Assert.Equal(0, registro.legajos)
            Assert.Contains("  >> Serie: " & serie, Lineas(f))
            Assert.Contains("  >> Modulo: 0. Prod: ", Lineas(f))
            Assert.Contains("  >> Vencimieto: 99999999, Legajos: 0", Lineas(f))

            ' A relative txtArchivo resolves against the current directory. The Finally restores
            ' that directory so later tests are unaffected.
            Dim carpetaAnterior = Environment.CurrentDirectory
            Environment.CurrentDirectory = IO.Path.GetDirectoryName(CopiaEnCarpetaNueva(ProgramaViejo))
            Try
                f.txtArchivo.Text = "programa.exe"
                f.pGenerarLlaveDigital()
                Assert.True(IO.File.Exists(IO.Path.Combine(Environment.CurrentDirectory, "renovacion.dat")))
            Finally
                Environment.CurrentDirectory = carpetaAnterior
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub GenerarQueNoPuedeEscribirRenovacionNoBorraLaLlave()
        Using f = AbrirVentana()
            Grabar(f)
            f.txtArchivo.Text = CopiaEnCarpetaNueva(ProgramaValido)
            ' A folder named renovacion.dat makes writing the file fail.
            IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetDirectoryName(f.txtArchivo.Text), "renovacion.dat"))
            ClickEnBarra(f, "btnGenerarDigital")
            ' The failure ends the log with an error line, flag 0x0D stays 1 and flag 6 stays 0,
            ' so the key is not wiped when the file could not be written.
            Assert.StartsWith("  >> Error: ", Lineas(f).Last)
            Assert.Equal(1US, Flag(&HD))
            Assert.Equal(0US, Flag(6))
        End Using
    End Sub

End Class
