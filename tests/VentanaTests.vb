''' <summary>The window's jobs that don't touch the key, and the rules of its controls.</summary>
Public Class VentanaTests

    <Fact>
    Public Sub LaVentanaAbreConLaRutaPorDefectoYLaVersionEnElTitulo()
        Using f = AbrirVentana()
            Assert.Equal("C:\CRONOS\CronosXXI\cronosxxi.exe", f.txtArchivo.Text)
            ' The title must end in a four-part version number.
            Assert.Matches("^Migrador llave fisica Cronos XXI a llave digital v\.\d+\.\d+\.\d+\.\d+$", f.Text)
            ' The window opens showing the renovation panel, not the Cronos XXI panel.
            Assert.True(f.panelLeerRenovacion.Visible)
            Assert.False(f.panelCronosXXI.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub BuscarPoneElArchivoElegidoEnLaRuta()
        Using f = AbrirVentana()
            ' Buscar opens a modal file dialog. From its timer, ConDialogo types the path into the
            ' dialog's editable combo box and presses its accept button, so PerformClick can
            ' return.
            Dim titulo = ConDialogo(Sub(dialogo)
                                        For Each nombre In dialogo.Controls.OfType(Of ComboBox).Where(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                            nombre.Text = ProgramaViejo
                                        Next
                                        DirectCast(dialogo.AcceptButton, Button).PerformClick()
                                    End Sub,
                                    Sub() f.btnBuscar.PerformClick())
            ' A non-null title proves that a dialog did open.
            Assert.NotNull(titulo)
            Assert.Equal(ProgramaViejo, f.txtArchivo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub VerificarValidaLaVersionDelPrograma()
        Using f = AbrirVentana()
            ' A file in a folder that does not exist gives only the not-found line.
            f.txtArchivo.Text = IO.Path.Combine(IO.Path.GetTempPath(), "no-existe", "programa.exe")
            f.btnLeer.PerformClick()
            Assert.Equal("No se encontro el archivo seleccionado. Verifique.", Lineas(f).Last)

            f.txtArchivo.Text = ProgramaValido
            f.btnLeer.PerformClick()
            ' The whole log equals these two lines even though the previous click left a line, so
            ' each Verificar starts from a cleared log.
            Assert.Equal({"Validacion Cronos XXI", "  >> Version Cronos XXI = 10.1.0.0 -> VALIDA"}, Lineas(f))

            f.txtArchivo.Text = ProgramaViejo
            f.btnLeer.PerformClick()
            Assert.Equal("  >> Version Cronos XXI = 1.0.0.0 -> INVALIDA", Lineas(f).Last)

            ' GetTempFileName creates an empty file with no version, so the version shows blank
            ' and is still INVALIDA.
            f.txtArchivo.Text = IO.Path.GetTempFileName()
            f.btnLeer.PerformClick()
            Assert.Equal("  >> Version Cronos XXI =  -> INVALIDA", Lineas(f).Last)
        End Using
    End Sub

    <Fact>
    Public Sub SistemaYComunicacionSiguenLaSumaYLasCajasSiguenLasCantidades()
        Using f = AbrirVentana()
            ' Setting a nonzero count also checks that module's box.
            f.iAsistencia.Value = 3
            f.iAccesos.Value = 2
            f.iComedor.Value = 1
            Assert.Equal(6, f.iSistema.Value)
            Assert.Equal(6, f.iComunicacion.Value)
            Assert.True(f.chkAsistencia.Checked AndAlso f.chkAccesos.Checked AndAlso f.chkComedor.Checked)

            ' Unchecking Accesos sets its count to 0, so Sistema is 3+0+1 = 4. Checking it again
            ' sets the count to 1, so Comunicacion is 3+1+1 = 5.
            f.chkAccesos.Checked = False
            Assert.Equal(0, f.iAccesos.Value)
            Assert.Equal(4, f.iSistema.Value)
            f.chkAccesos.Checked = True
            Assert.Equal(1, f.iAccesos.Value)
            Assert.Equal(5, f.iComunicacion.Value)

            ' The sum has no cap at 100: 100+1+1 = 102.
            f.iAsistencia.Value = 100
            Assert.Equal(102, f.iSistema.Value)
        End Using
    End Sub

    <Fact>
    Public Sub LosModulosXXIseExcluyenYElVencimientoSigueAAsisXXI()
        Using f = AbrirVentana()
            ' Asis XXI, F22net and Chekin XXI exclude each other: checking one unchecks whichever
            ' of the others was checked.
            f.chkAsisXXI.Checked = True
            f.chkF22net.Checked = True
            Assert.False(f.chkAsisXXI.Checked)
            f.chkAsisXXI.Checked = True
            Assert.False(f.chkF22net.Checked)
            f.chkF22net.Checked = True
            f.chkChekinXXI.Checked = True
            Assert.False(f.chkF22net.Checked)

            ' The date box reads "" until the expiry is checked. Unchecking Asis XXI unchecks the
            ' expiry and empties the date again.
            f.chkAsisXXI.Checked = True
            Assert.True(f.chkVencimiento.Enabled)
            Assert.Equal("", f.diVencimiento.Text)
            f.chkVencimiento.Checked = True
            Assert.Equal(Today.AddDays(90), f.diVencimiento.Value.Date)
            Assert.NotEqual("", f.diVencimiento.Text)
            f.chkAsisXXI.Checked = False
            Assert.False(f.chkVencimiento.Checked)
            Assert.Equal("", f.diVencimiento.Text)
        End Using
    End Sub

    <Fact>
    Public Sub InformacionMuestraProductoCompaniaYVersion()
        Using f = AbrirVentana()
            ' ButtonItem4 is the information item. Exactly four lines prove the log is cleared
            ' before it writes.
            ClickEnBarra(f, "ButtonItem4")
            Dim l = Lineas(f)
            Assert.Equal(4, l.Count)
            Assert.Equal("Acerca de ...", l(0))
            Assert.StartsWith("Producto: ", l(1))
            Assert.StartsWith("Compañia: ", l(2))
            Assert.Matches("^Version: \d+\.\d+\.\d+\.\d+$", l(3))
        End Using
    End Sub

    <Fact>
    Public Sub SalirCierraLaVentanaDesdeLaBarraYDesdeLaHerramienta()
        Using f = AbrirVentana()
            ' Both the bar's Salir and the tool button hide the window. Using then disposes it.
            ClickEnBarra(f, "btnSalir")
            Assert.False(f.Visible)
        End Using
        Using f = AbrirVentana()
            f.ToolStripButton2.PerformClick()
            Assert.False(f.Visible)
        End Using
    End Sub

End Class
