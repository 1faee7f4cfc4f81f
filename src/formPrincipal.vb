' Migrates a licence from a Rockey4ND USB key into a digital licence file, and can also write
' module states and licence counts to such a key. pLeerLlaveRockey reads module states and the
' expiry area into the shared oLlave object. pGenerarLlaveDigital turns those oLlave flags into a
' record in renovacion.dat, placed beside the executable named in txtArchivo.
' pBlanquearLlaveFisica then clears the key's modules and marks it as migrated, and
' btnGenerarDigital_Click runs these three in that order after a version check on the executable.
' The checkbox and counter handlers keep oLlave in step with the form, pGrabarLlave writes those
' values to the key, and each key method creates its own Rockey4ND object and repeats the same
' find-and-open sequence.
Imports System.Management
Public Class formPrincipal

    Private Sub grpModulosCC_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpModulosCC.Enter

    End Sub

    Private Sub iAsistencia_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iAsistencia.ValueChanged
        ' System and communication counts are both the sum of the three module counters, so each
        ' of the three ValueChanged handlers recomputes both totals. With 10 asistencia, 5 accesos
        ' and 0 comedor, both become 15, and iSistema and iComunicacion show that total.
        oLlave.licenciasAsistenciaCC = iAsistencia.Value
        oLlave.LicenciasSistemaCC = iAsistencia.Value + iAccesos.Value + iComedor.Value
        oLlave.licenciasComunicacionCC = iAsistencia.Value + iAccesos.Value + iComedor.Value
        iSistema.Value = oLlave.LicenciasSistemaCC
        iComunicacion.Value = oLlave.licenciasComunicacionCC
        ' A count above zero ticks the module box. When chkAsistencia_CheckedChanged itself raised
        ' the value to 1, the box is already checked, so this branch does not fire that handler
        ' again and the pair of handlers stops after one round.
        If iAsistencia.Value > 0 And chkAsistencia.Checked = False Then
            chkAsistencia.Checked = True
        End If
    End Sub

    Private Sub formPrincipal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Default path of the executable whose version btnLeer_Click and btnGenerarDigital_Click
        ' check. Its folder is where pGenerarLlaveDigital writes renovacion.dat, and
        ' btnBuscar_Click can replace it.
        txtArchivo.Text = "C:\CRONOS\CronosXXI\cronosxxi.exe"
        ' oLlave is reset before the counters and boxes are zeroed. Any control whose value
        ' actually changes here fires its ValueChanged or CheckedChanged handler, and that handler
        ' then writes into the freshly initialised object.
        oLlave.Inicializar()
        iAsistencia.Value = 0
        iAccesos.Value = 0
        iComedor.Value = 0
        chkAsistencia.Checked = False
        chkAccesos.Checked = False
        chkComedor.Checked = False
        panelCronosXXI.Visible = False
        panelCC.Visible = False
        panelCC.Visible = True
        panelLeerRenovacion.Visible = True
        ' Producto is the name pGrabarLlave prints in its first log line; nothing else in this
        ' class reads it.
        oLlave.Producto = "Belnezo XXI"
        iActividad = 0
        Me.Text = "Migrador llave fisica Cronos XXI a llave digital v." + My.Application.Info.Version.ToString
    End Sub

    Private Sub btnGrabarCC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MessageBox.Show("se esta grabando un " + oLlave.Producto + " con: " & oLlave.LicenciasSistemaCC & " lic. sistema y comunicacion, " &
                        oLlave.LicenciasAccesosCC & " lic. Accesos, " & oLlave.licenciasAsistenciaCC & " lic. asistencia y " & oLlave.licenciasComedorCC & " lic. comedor")
    End Sub



    Private Sub iAccesos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iAccesos.ValueChanged
        ' Same recomputation as in the asistencia handler. The accesos count is stored, and both
        ' totals become the sum of all three counters, so a change here also moves iSistema and
        ' iComunicacion.
        oLlave.LicenciasAccesosCC = iAccesos.Value
        oLlave.LicenciasSistemaCC = iAsistencia.Value + iAccesos.Value + iComedor.Value
        oLlave.licenciasComunicacionCC = iAsistencia.Value + iAccesos.Value + iComedor.Value
        iSistema.Value = oLlave.LicenciasSistemaCC
        iComunicacion.Value = oLlave.licenciasComunicacionCC
        ' Ticks chkAccesos for a positive count. The check handler then sees a nonzero counter and
        ' leaves it as it is, so the value the user typed is kept.
        If iAccesos.Value > 0 And chkAccesos.Checked = False Then
            chkAccesos.Checked = True
        End If
    End Sub

    Private Sub iComedor_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iComedor.ValueChanged
        ' Comedor counterpart of the two handlers above. The three handlers must stay identical in
        ' how they build the totals, or the system and communication counts would depend on which
        ' counter changed last.
        oLlave.licenciasComedorCC = iComedor.Value
        oLlave.LicenciasSistemaCC = iAsistencia.Value + iAccesos.Value + iComedor.Value
        oLlave.licenciasComunicacionCC = iAsistencia.Value + iAccesos.Value + iComedor.Value
        iSistema.Value = oLlave.LicenciasSistemaCC
        iComunicacion.Value = oLlave.licenciasComunicacionCC
        If iComedor.Value > 0 And chkComedor.Checked = False Then
            chkComedor.Checked = True
        End If
    End Sub

    Private Sub chkAsistencia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAsistencia.CheckedChanged
        ' Ticking a module sets its oLlave flag and raises a zero counter to 1, which runs
        ' iAsistencia_ValueChanged and updates the totals. Unticking clears the flag and the
        ' stored count. Setting the counter to 0 then fires the ValueChanged handler, which
        ' recomputes the totals without asistencia and, since the value is zero, leaves the box
        ' unticked.
        If chkAsistencia.Checked Then
            oLlave.ModuloAsistenciaCC = True
            If iAsistencia.Value = 0 Then
                iAsistencia.Value = 1
            End If
        Else
            oLlave.ModuloAsistenciaCC = False
            oLlave.licenciasAsistenciaCC = 0
            iAsistencia.Value = 0
        End If
    End Sub

    Private Sub chkAccesos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAccesos.CheckedChanged
        ' Same rules as chkAsistencia_CheckedChanged, applied to the accesos flag, count and
        ' counter.
        If chkAccesos.Checked Then
            oLlave.ModuloAccesosCC = True
            If iAccesos.Value = 0 Then
                iAccesos.Value = 1
            End If
        Else
            oLlave.ModuloAccesosCC = False
            oLlave.LicenciasAccesosCC = 0
            iAccesos.Value = 0
        End If
    End Sub

    Private Sub chkComedor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkComedor.CheckedChanged
        ' Same rules again for comedor. Unticking drops its count from the system and
        ' communication totals through iComedor_ValueChanged.
        If chkComedor.Checked Then
            oLlave.ModuloComedorCC = True
            If iComedor.Value = 0 Then
                iComedor.Value = 1
            End If
        Else
            oLlave.ModuloComedorCC = False
            oLlave.licenciasComedorCC = 0
            iComedor.Value = 0
        End If
    End Sub

    Private Sub chkChekinXXI_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkChekinXXI.CheckedChanged
        ' Checking ChekinXXI clears F22net, but checking F22net does not clear ChekinXXI. The form
        ' can therefore end with both set if F22net is checked last.
        If chkChekinXXI.Checked Then
            chkF22net.Checked = False
        End If
    End Sub


    Private Sub chkAsisXXI_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAsisXXI.CheckedChanged
        ' AsisXXI and F22net exclude each other through this handler and chkF22net_CheckedChanged.
        ' The expiry controls are enabled only while AsisXXI is checked, because pGrabarLlave
        ' reads diVencimiento only inside its AsisXXI branch.
        If chkAsisXXI.Checked Then
            chkF22net.Checked = False
            chkVencimiento.Enabled = True
            diVencimiento.Enabled = True
        Else
            chkVencimiento.Enabled = False
            chkVencimiento.Checked = False
            diVencimiento.Enabled = False
            ' With an empty Text, pGrabarLlave takes no date from this control; it writes whatever
            ' oLlave.Vencimiento already holds.
            diVencimiento.Text = ""
        End If
    End Sub

    Private Sub chkF22net_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkF22net.CheckedChanged
        If chkF22net.Checked Then
            ' Unticking AsisXXI from here runs chkAsisXXI_CheckedChanged in turn, which disables
            ' and empties the expiry controls.
            chkAsisXXI.Checked = False
        End If
    End Sub

    Private Sub chkVencimiento_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVencimiento.CheckedChanged
        ' Ticking proposes an expiry 90 days from now, which the user can still change. Unticking
        ' empties the Text, and that is the condition pGrabarLlave tests before taking a date.
        If chkVencimiento.Checked Then
            diVencimiento.Value = Now.AddDays(90)
        Else
            diVencimiento.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Writes the form's choices to the key. Checkbox states are copied into oLlave, the key is
    ''' found and opened, and nine module states are set to 0. Each chosen module is then set to 1
    ''' and its data written, and the key is closed. Data writes use p2 as position and p3 as byte
    ''' count. The layout, shared with pLeerLlaveRockey, is: expiry at 0 (8 bytes), system count at
    ''' 8, communication at 16, accesos at 24, asistencia at 32 and comedor at 40 (4 bytes each).
    ''' </summary>
    Private Sub pGrabarLlave()
        Dim oLlaveXXI As New Rockey4NDClass.Rockey4ND
        Dim result4ND As UShort
        Dim handle As UInt32 '/* llave suite */ 
        Dim handle_1 As UInt32 '/* llave suite */ 
        Dim lp1 As UInt32 '/* resultado aleatorio de 32-bit  */ 
        Dim lp2 As UInt32 '/* resultado aleatorio de 32-bit  */ 
        Dim p1 As UInt16 '/* Comando a ser ejecutado (funcion a llamar) */ 
        Dim p2 As UInt16 '/* valor de 16-bits  */ 
        Dim p3 As UInt16 '/* valor de 16-bits  */ 
        Dim p4 As UInt16 '/* valor de 16-bits  */ 
        Dim p5 As UInt16 '/* valor de 16-bits  */ 
        ' Passed to every Rockey call. The first data write below replaces it with p_buffer for
        ' the rest of the method.
        Dim buffer(1024) As Byte '/* buffer de dato (entrada o salida) */ 
        ' Holds nine bytes, indexes 0 to 8. The expiry write fills the first eight and each count
        ' write refills the first four.
        Dim p_buffer(8) As Byte

        Dim i As Integer
        ' Set by any CC module write. Only then are the system and communication modules and their
        ' counts written.
        Dim bCambios As Boolean = False


        lvResultados.Items.Clear()
        ' Each flag is copied from its box so that values left in oLlave by an earlier
        ' pLeerLlaveRockey call are overwritten before anything reaches the key.
        If chkAsisXXI.Checked Then
            oLlave.AsisXXI = True
            If diVencimiento.Text <> "" Then
                ' Builds eight zero-padded digits in year, month, day order. This is the same
                ' eight-character form that pLeerLlaveRockey reads back from position 0.
                oLlave.Vencimiento = Format(diVencimiento.Value.Year, "0000") & Format(diVencimiento.Value.Month, "00") & Format(diVencimiento.Value.Day, "00")
            End If
        Else
            oLlave.AsisXXI = False
        End If
        If chkChekinXXI.Checked Then
            oLlave.ChekinXXI = True
        Else
            oLlave.ChekinXXI = False
        End If

        If chkF22net.Checked Then
            oLlave.F22net = True
        Else
            oLlave.F22net = False
        End If

        If chkAsistencia.Checked Then
            oLlave.ModuloAsistenciaCC = True
        Else
            oLlave.ModuloAsistenciaCC = False
        End If

        If chkAccesos.Checked Then
            oLlave.ModuloAccesosCC = True
        Else
            oLlave.ModuloAccesosCC = False
        End If

        If chkComedor.Checked Then
            oLlave.ModuloComedorCC = True
        Else
            oLlave.ModuloComedorCC = False
        End If

        lvResultados.Items.Add("Grabacion de: " + oLlave.Producto)
        Try
            ' Command 1 with these four fixed values is also the first call in pLeerLlaveRockey
            ' and pBlanquearLlaveFisica. A result of 0 means a key was found, and lp1 then carries
            ' the value handed on to command 3.
            p1 = 1
            p2 = &H7110
            p3 = &HBE42
            p4 = &HBDDB
            p5 = &H724E
            result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
            If result4ND = 0 Then
                lvResultados.Items.Add("Busqueda de llave rockey4ND con claves CRONOS: OK")
                handle_1 = lp1
                ' Command 3 opens the key found above. Everything after it runs only when it
                ' returns 0, and command 4 at the end is reached only on this path.
                p1 = 3
                result4ND = oLlaveXXI.Rockey(p1, handle, handle_1, lp2, p2, p3, p4, p5, buffer)
                If result4ND = 0 Then
                    lvResultados.Items.Add("Apertura de llave: OK")
                    ' Command 11 sets a module's state from p3. These nine calls put modules 14,
                    ' 12, 15, 13, 1, 2, 3, 4 and 5 to 0 before any is set, so a module unticked on
                    ' the form ends up off even if the key had it on. Module 6, which
                    ' pBlanquearLlaveFisica sets, is not touched here.
                    p1 = 11
                    p2 = &HE
                    p3 = 0
                    p4 = 0
                    result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                    p2 = &HC
                    p3 = 0
                    p4 = 0
                    result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                    p2 = &HF
                    p3 = 0
                    p4 = 0
                    result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                    p2 = &HD
                    p3 = 0
                    p4 = 0
                    result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)

                    ' Modules 1 to 5 are the system, communication, accesos, asistencia and
                    ' comedor modules set further down.
                    p2 = &H1
                    p3 = 0
                    p4 = 0
                    result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                    p2 = &H2
                    p3 = 0
                    p4 = 0
                    result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                    p2 = &H3
                    p3 = 0
                    p4 = 0
                    result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                    p2 = &H4
                    p3 = 0
                    p4 = 0
                    result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                    p2 = &H5
                    p3 = 0
                    p4 = 0
                    result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                    lvResultados.Items.Add(">>Reset de llave: OK")

                    If oLlave.AsisXXI Then
                        ' Module 13 is the one pLeerLlaveRockey reports as the CRONOS XXI AsisXXI
                        ' module. Setting it to 1 makes a later read mark the key valid.
                        p2 = &HD
                        p3 = &H1
                        p4 = &H0
                        p1 = 11
                        result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                        If result4ND <> 0 Then
                            lvResultados.Items.Add(">>Grabacion de modulo AsisXXI: ERROR")
                        Else
                            lvResultados.Items.Add(">>Grabacion de modulo AsisXXI: OK")
                        End If
                        If oLlave.Vencimiento <> "" Then
                            ' Vencimiento must hold at least eight characters here. A shorter
                            ' string makes Mid return an empty string, Convert.ToChar then throws,
                            ' and the Catch below shows it. The characters go in as their codes,
                            ' so the digit 2 becomes byte 50.
                            p1 = 6
                            p2 = &H0
                            p3 = 8
                            For i = 0 To 7
                                p_buffer(i) = Convert.ToByte(Convert.ToChar(Mid(oLlave.Vencimiento, i + 1, 1)))
                            Next
                            ' From here on, buffer refers to the nine-byte p_buffer array, which
                            ' each later data write refills before use.
                            buffer = p_buffer
                            result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                            If result4ND = 0 Then
                                lvResultados.Items.Add("  >>Grabacion vencimiento " + oLlave.Vencimiento + ": OK")
                            Else
                                lvResultados.Items.Add("  >>Grabacion vencimiento para AsisXXI: ERROR")
                            End If
                        End If
                    End If

                    If oLlave.F22net Then
                        ' Module 14 is read back by pLeerLlaveRockey as F22net, and its being on
                        ' makes that read mark the key valid.
                        p2 = &HE
                        p3 = &H1
                        p4 = &H0
                        p1 = 11
                        result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                        If result4ND <> 0 Then
                            lvResultados.Items.Add(">>Grabacion de modulo F22net: ERROR")
                        Else
                            lvResultados.Items.Add(">>Grabacion de modulo F22net: OK")
                        End If
                    End If

                    ' grabo el chekin XXI
                    If oLlave.ChekinXXI Then
                        ' Module 12 is read back by pLeerLlaveRockey as Chekin XXI, which also
                        ' counts towards a valid key there.
                        p2 = &HC
                        p3 = &H1
                        p4 = &H0
                        p1 = 11
                        result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                        If result4ND <> 0 Then
                            lvResultados.Items.Add(">>Grabacion de modulo ChekinXXI: ERROR")
                        Else
                            lvResultados.Items.Add(">>Grabacion de modulo ChekinXXI: OK")
                        End If
                    End If

                    '
                    ' grabacion de las cantidades de lic cc
                    '
                    If oLlave.ModuloAsistenciaCC Then
                        ' Asistencia uses module 4 for its state and position 32 for its
                        ' four-digit count.
                        p2 = &H4
                        p3 = &H1
                        p4 = &H0
                        p1 = 11
                        result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                        If result4ND <> 0 Then
                            lvResultados.Items.Add(">>Grabacion de CC Modulo Asistencia: ERROR")
                        Else
                            lvResultados.Items.Add(">>Grabacion de CC Modulo Asistencia: OK")
                        End If
                        p1 = 6
                        p2 = &H20
                        p3 = &H4
                        For i = 0 To 3
                            ' The count is written as four ASCII digits. For example, 25 formats
                            ' to 0025 and is stored as the bytes 48, 48, 50, 53.
                            p_buffer(i) = Convert.ToByte(Convert.ToChar(Mid(Format(oLlave.licenciasAsistenciaCC, "0000"), i + 1, 1)))
                        Next
                        buffer = p_buffer
                        result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                        If result4ND = 0 Then
                            lvResultados.Items.Add("    >>Licencias CC Asistencia " & oLlave.licenciasAsistenciaCC & ": OK")
                        Else
                            lvResultados.Items.Add("    >>Licencias CC Asistencia: ERROR")
                        End If
                        bCambios = True
                    End If

                    If oLlave.ModuloAccesosCC Then
                        ' Accesos uses module 3 and position 24, with the same four-digit
                        ' encoding.
                        p2 = &H3
                        p3 = &H1
                        p4 = &H0
                        p1 = 11
                        result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                        If result4ND <> 0 Then
                            lvResultados.Items.Add(">>Grabacion de CC Modulo Accesos: ERROR")
                        Else
                            lvResultados.Items.Add(">>Grabacion de CC Modulo Accesos: OK")
                        End If
                        p1 = 6
                        p2 = &H18
                        p3 = &H4
                        For i = 0 To 3
                            p_buffer(i) = Convert.ToByte(Convert.ToChar(Mid(Format(oLlave.LicenciasAccesosCC, "0000"), i + 1, 1)))
                        Next
                        buffer = p_buffer
                        result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                        If result4ND = 0 Then
                            lvResultados.Items.Add("    >>Licencias CC Accesos " & oLlave.LicenciasAccesosCC & ": OK")
                        Else
                            lvResultados.Items.Add("    >>Licencias CC Accesos: ERROR")
                        End If
                        bCambios = True
                    End If

                    If oLlave.ModuloComedorCC Then
                        ' Comedor uses module 5 and position 40, with the same four-digit
                        ' encoding.
                        p2 = &H5
                        p3 = &H1
                        p4 = &H0
                        p1 = 11
                        result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                        If result4ND <> 0 Then
                            lvResultados.Items.Add(">>Grabacion de CC Modulo Comedor: ERROR")
                        Else
                            lvResultados.Items.Add(">>Grabacion de CC Modulo Comedor: OK")
                        End If
                        p1 = 6
                        p2 = &H28
                        p3 = &H4
                        For i = 0 To 3
                            p_buffer(i) = Convert.ToByte(Convert.ToChar(Mid(Format(oLlave.licenciasComedorCC, "0000"), i + 1, 1)))
                        Next
                        buffer = p_buffer
                        result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                        If result4ND = 0 Then
                            lvResultados.Items.Add("    >>Licencias CC Comedor " & oLlave.licenciasComedorCC & ": OK")
                        Else
                            lvResultados.Items.Add("    >>Licencias CC Comedor: ERROR")
                        End If
                        bCambios = True
                    End If

                    '
                    ' grabando lic sistema y comaunic
                    '
                    If bCambios Then
                        ' Module 1 and its count at position 8 hold the system total, which the
                        ' ValueChanged handlers keep as the sum of the three CC counters. With
                        ' counts of 10, 5 and 0, the four bytes written are 0015.
                        p2 = 1
                        p3 = 1
                        p4 = 0
                        p1 = 11
                        result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                        If result4ND <> 0 Then
                            lvResultados.Items.Add(">>Grabacion de CC Modulo Sistema: ERROR")
                        Else
                            lvResultados.Items.Add(">>Grabacion de CC Modulo Sistema: OK")
                        End If
                        p1 = 6
                        p2 = &H8
                        p3 = &H4
                        For i = 0 To 3
                            p_buffer(i) = Convert.ToByte(Convert.ToChar(Mid(Format(oLlave.LicenciasSistemaCC, "0000"), i + 1, 1)))
                        Next
                        buffer = p_buffer
                        result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                        If result4ND = 0 Then
                            lvResultados.Items.Add("    >>Licencias CC Sistema " & oLlave.LicenciasSistemaCC & ": OK")
                        Else
                            lvResultados.Items.Add("    >>Licencias CC Sistema: ERROR")
                        End If

                        ' Module 2 and its count at position 16 hold the communication total.
                        p2 = 2
                        p3 = 1
                        p4 = 0
                        p1 = 11
                        result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                        If result4ND <> 0 Then
                            lvResultados.Items.Add(">>Grabacion de CC Modulo Comunicacion: ERROR")
                        Else
                            lvResultados.Items.Add(">>Grabacion de CC Modulo Comunicacion: OK")
                        End If
                        p1 = 6
                        p2 = &H10
                        p3 = &H4
                        For i = 0 To 3
                            ' This writes LicenciasSistemaCC. The three ValueChanged handlers set
                            ' licenciasComunicacionCC to the same sum, so when the counts come
                            ' from the form, positions 8 and 16 receive the same digits.
                            p_buffer(i) = Convert.ToByte(Convert.ToChar(Mid(Format(oLlave.LicenciasSistemaCC, "0000"), i + 1, 1)))
                        Next
                        buffer = p_buffer
                        result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                        If result4ND = 0 Then
                            lvResultados.Items.Add("    >>Licencias CC Comunicacion " & oLlave.licenciasComunicacionCC & ": OK")
                        Else
                            lvResultados.Items.Add("    >>Licencias CC Comunicacion: ERROR")
                        End If
                    End If
                    ' Command 4 ends the session that command 3 opened.
                    p1 = 4
                    result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                    lvResultados.Items.Add("Fin de grabacion: Se cierra edicion de llave Rocky4ND")
                Else
                    lvResultados.Items.Add(">> Fallo la operacion de apertura de llave")
                End If
            Else
                lvResultados.Items.Add(">> No se encontro ninguna llave CRONOS en ningun")
                lvResultados.Items.Add(">> puerto USB")
            End If
        Catch ex As Exception
            ' Any exception in the key calls or in building the byte buffers ends up here, and is
            ' shown in a message box with its full text.
            MessageBox.Show("no se puede abrir la llave de proteccion (operacion open)" + ex.ToString)
            Dim strResultCode As Ry4Result = CType(ex.GetHashCode(), Ry4Result)
            Console.WriteLine("Failo apertura de llave, codr {0:X}, {1}", strResultCode, strResultCode.ToString)
            MessageBox.Show("no se puede abrir la llave. Error: " + strResultCode.ToString)
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' This is the only place in the class that calls pGrabarLlave.
        pGrabarLlave()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The BIOS serial number (Win32_BIOS, SerialNumber) that ties renovacion.dat to this PC.
    ''' </summary>
    Function fGetBIOSserNo() As String
        Dim oBuscador As New ManagementObjectSearcher("SELECT SerialNumber FROM Win32_BIOS")
        ' Only the first instance the query returns is used. If there are no rows, the method
        ' returns an empty string, which pGenerarLlaveDigital stores as Serie.
        For Each oBios As ManagementObject In oBuscador.Get()
            Return oBios("SerialNumber").ToString
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Builds the record for renovacion.dat. It is tied to this PC through the BIOS serial and
    ''' takes its module and expiry from the oLlave flags set by pLeerLlaveRockey. Returns whether the
    ''' file was written.
    ''' </summary>
    Function pGenerarLlaveDigital() As Boolean
        lvResultados.Items.Add(" ")
        lvResultados.Items.Add("Generacion de licencia")

        rllave.Serie = fGetBIOSserNo()
        ' Product code precedence: AsisXXI gives 11, otherwise F22net gives 12. ChekinXXI then
        ' overrides with 23, or 1123 together with AsisXXI, or 1223 together with F22net. With
        ' none of the three set, Modulo and sProducto are not assigned here.
        If oLlave.AsisXXI Then
            rllave.Modulo = 11
            sProducto = "Asis XXI"
        Else
            If oLlave.F22net Then
                rllave.Modulo = 12
                sProducto = "F22Net"
            End If
        End If

        If oLlave.ChekinXXI Then
            rllave.Modulo = 23
            sProducto = "Chekin XXI"
            ' AsisXXI is tested first, so a key that has AsisXXI, F22net and Chekin all on gives
            ' 1123.
            If oLlave.AsisXXI Then
                rllave.Modulo = 1123
                sProducto = "Asis Chekin XXI"
            Else
                If oLlave.F22net Then
                    rllave.Modulo = 1223
                    sProducto = "F22 Chekin XXI"
                End If
            End If
        End If

        '
        ' si es vencimiento no me setea 0, setea un numero mayor a cu
        '
        If Not IsNumeric(oLlave.Vencimiento) Then
            ' IsNumeric fails for anything but a number. This branch therefore catches an empty
            ' Vencimiento and also an expiry area read back with non-digit bytes.
            rllave.Fecha = 99999999
        Else
            rllave.Fecha = oLlave.Vencimiento
        End If

        rllave.legajos = oLlave.Legajos
        ' These three fields get a date 180 days from now and two fixed values, none of which
        ' depend on the key that was read.
        rllave.OtraFecha = Now.AddDays(180)
        rllave.OtroModulo = 1524
        rllave.OtroSerie = 58736958
        Try
            Dim sPath As String
            ' renovacion.dat goes in the folder of the executable named in txtArchivo. GetFullPath
            ' first resolves a relative entry against the current directory.
            sPath = System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(txtArchivo.Text))
            ' File number 1 is opened for binary write with other writers locked out, and FilePut
            ' writes the rllave structure in binary form. Any error in this block returns False,
            ' so btnGenerarDigital_Click does not go on to wipe the key.
            FileOpen(1, sPath + "\renovacion.dat", OpenMode.Binary, OpenAccess.Write, OpenShare.LockWrite)
            FilePut(1, rllave)
            FileClose(1)
            ' These lines are added only after FileClose, so seeing them means FilePut completed.
            lvResultados.Items.Add("  >> Serie: " & rllave.Serie)
            lvResultados.Items.Add("  >> Modulo: " & rllave.Modulo & ". Prod: " & sProducto)
            lvResultados.Items.Add("  >> Vencimieto: " & rllave.Fecha & ", Legajos: " & rllave.legajos)
            Dim lvit As New ListViewItem
            lvit.Text = "  >> Archivo: " + sPath + "\renovacion.dat"
            lvit.ForeColor = Color.Green
            lvResultados.Items.Add(lvit)
            Return True
        Catch ex As Exception
            Dim lvit As New ListViewItem
            ' The red line carries only ex.Message, and the function then falls through to return
            ' False.
            lvit.Text = "  >> Error: " + ex.Message
            lvit.ForeColor = Color.Red
            lvResultados.Items.Add(lvit)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' The order matters. First the version check, then the key is read to fill oLlave, then the
    ''' licence file is written from those flags, and only then is the key wiped. Wiping before the
    ''' read or the file write would leave nothing to migrate. An invalid key stops the run before
    ''' anything is written, and a file that can't be written leaves the key as it is.
    ''' </summary>
    Private Sub btnGenerarDigital_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerarDigital.Click
        lvResultados.Items.Clear()
        lvResultados.Items.Add("Validacion cronos xxi")
        Dim bVersion As Boolean = False
        Dim iVersionMayor As Integer
        Dim versionprg As String

        ' A missing file stops the run before the key is touched.
        If Not IO.File.Exists(txtArchivo.Text) Then
            lvResultados.Items.Add("No se encontro el archivo seleccionado. Verifique.")
            btnLeer.Pulse()
            Exit Sub
        End If

        versionprg = System.Diagnostics.FileVersionInfo.GetVersionInfo(txtArchivo.Text).FileVersion
        iVersionMayor = Int(Val(versionprg))

        Dim lvit As New ListViewItem
        If iVersionMayor >= 5 Then
            lvit.Text = "  >> Version Cronos XXI = " & versionprg & " -> VALIDA"
            lvit.ForeColor = Color.Green
            lvResultados.Items.Add(lvit)
            bVersion = True
        Else
            lvit.Text = "  >> Version Cronos XXI = " & versionprg & " -> INVALIDA"
            lvit.ForeColor = Color.Red
            lvResultados.Items.Add(lvit)
        End If

        ' Only a valid version leads to any key access. An invalid one ends with the red line and
        ' no key call.
        If bVersion Then
            lvResultados.Items.Add("")
            pLeerLlaveRockey()
            ' pLeerLlaveRockey sets Valida only when module 15, 13, 14 or 12 reads as on. A key
            ' that has only the CC modules is therefore stopped here.
            If Not oLlave.Valida Then
                MessageBox.Show("La llave fisica no es valida. Verifique y vuelva a intentar",
                                "Validacion de llave fisica",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If pGenerarLlaveDigital() Then
                lvResultados.Items.Add("")
                ' After a successful wipe, modules 15, 13, 14 and 12 read 0, so running this again
                ' on the same key stops at the Valida check.
                pBlanquearLlaveFisica()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the key after migration. After the same find and open as the other key methods,
    ''' modules 14, 12, 15, 13, 1, 2, 3, 4 and 5 are set to 0 and module 6 to 1. The date and count
    ''' areas are not rewritten.
    ''' </summary>
    Public Sub pBlanquearLlaveFisica()
        Dim oLlaveXXI As New Rockey4NDClass.Rockey4ND
        Dim result4ND As UShort
        Dim handle As UInt32 '/* llave suite */ 
        Dim handle_1 As UInt32 '/* llave suite */ 
        Dim lp1 As UInt32 '/* resultado aleatorio de 32-bit  */ 
        Dim lp2 As UInt32 '/* resultado aleatorio de 32-bit  */ 
        Dim p1 As UInt16 '/* Comando a ser ejecutado (funcion a llamar) */ 
        Dim p2 As UInt16 '/* valor de 16-bits  */ 
        Dim p3 As UInt16 '/* valor de 16-bits  */ 
        Dim p4 As UInt16 '/* valor de 16-bits  */ 
        Dim p5 As UInt16 '/* valor de 16-bits  */ 
        Dim buffer(1024) As Byte '/* buffer de dato (entrada o salida) */ 

        Dim lvit As ListViewItem
        ' Starts False, turns True once the key opens, and any nonzero result clears it. The green
        ' line at the end therefore appears only when all ten module calls succeed.
        Dim bCambios As Boolean = False


        lvResultados.Items.Add("Blanquear llave fisica")
        p1 = 1
        p2 = &H7110
        p3 = &HBE42
        p4 = &HBDDB
        p5 = &H724E
        result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
        If result4ND = 0 Then
            handle_1 = lp1
            p1 = 3
            result4ND = oLlaveXXI.Rockey(p1, handle, handle_1, lp2, p2, p3, p4, p5, buffer)
            If result4ND = 0 Then
                bCambios = True
                p1 = 11
                p2 = &HE
                p3 = 0
                p4 = 0
                result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                If result4ND <> 0 Then
                    bCambios = False
                End If
                p2 = &HC
                p3 = 0
                p4 = 0
                result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                If result4ND <> 0 Then
                    bCambios = False
                End If
                p2 = &HF
                p3 = 0
                p4 = 0
                result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                If result4ND <> 0 Then
                    bCambios = False
                End If
                p2 = &HD
                p3 = 0
                p4 = 0
                result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                If result4ND <> 0 Then
                    bCambios = False
                End If

                p2 = &H1
                p3 = 0
                p4 = 0
                result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                If result4ND <> 0 Then
                    bCambios = False
                End If
                p2 = &H2
                p3 = 0
                p4 = 0
                result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                If result4ND <> 0 Then
                    bCambios = False
                End If
                p2 = &H3
                p3 = 0
                p4 = 0
                result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                If result4ND <> 0 Then
                    bCambios = False
                End If
                p2 = &H4
                p3 = 0
                p4 = 0
                result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                If result4ND <> 0 Then
                    bCambios = False
                End If
                p2 = &H5
                p3 = 0
                p4 = 0
                result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                If result4ND <> 0 Then
                    bCambios = False
                End If
                ' Module 6 is set to 1 rather than 0. pLeerLlaveRockey shows a key with this
                ' module on as already migrated to digital.
                p2 = &H6
                p3 = 1
                p4 = 0
                result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                If result4ND <> 0 Then
                    bCambios = False
                End If
                ' Closes the session. Its result does not affect bCambios.
                p1 = 4
                result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
            Else
                lvResultados.Items.Add(" >> Problemas al ABRIR la lleve CRONOS")
            End If
        Else
            lvResultados.Items.Add(" >> No se encontro ninguna llave CRONOS en ningun")
            lvResultados.Items.Add(" >> puerto USB. Verifique")
        End If
        If bCambios Then
            lvit = New ListViewItem
            lvit.Text = "  >> Reset de llave ok"
            lvit.ForeColor = Color.Green
            lvResultados.Items.Add(lvit)
        End If
    End Sub

    ''' <summary>
    ''' Reads the key into oLlave. Module states come from command 12 on a module number, with p3
    ''' equal to 1 after the call taken as on, and data areas come from command 5. AsisXXI, F22net,
    ''' ChekinXXI, Valida and Vencimiento are the only oLlave members set here, and the CC module
    ''' states are only logged.
    ''' </summary>
    Public Sub pLeerLlaveRockey()
        Dim oLlaveXXI As New Rockey4NDClass.Rockey4ND
        Dim result4ND As UShort
        Dim handle As UInt32 '/* llave suite */ 
        Dim lp1 As UInt32 '/* resultado aleatorio de 32-bit  */ 
        Dim lp2 As UInt32 '/* resultado aleatorio de 32-bit  */ 
        Dim p1 As UInt16 '/* Comando a ser ejecutado (funcion a llamar) */ 
        Dim p2 As UInt16 '/* valor de 16-bits  */ 
        Dim p3 As UInt16 '/* valor de 16-bits  */ 
        Dim p4 As UInt16 '/* valor de 16-bits  */ 
        Dim p5 As UInt16 '/* valor de 16-bits  */ 
        Dim buffer(1024) As Byte '/* buffer de dato (entrada o salida) */ 

        Dim Message As String
        Dim k As Integer


        lvResultados.Items.Add("Lectura de llave")
        ' Every run starts from Inicializar, and Valida can only turn on below. A missing key or a
        ' failed open therefore leaves Valida as Inicializar set it.
        oLlave.Inicializar()
        ' Any exception jumps to the empty Catch at the end. The read stops with no message and
        ' skips the invalid-key line, leaving whatever flags were set so far for the caller to
        ' test.
        Try
            p1 = 1
            p2 = &H7110
            p3 = &HBE42
            p4 = &HBDDB
            p5 = &H724E
            result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
            If result4ND = 0 Then
                Dim iSerieLlave As UInt32
                ' lp1 from command 1 is logged as the key's serial and passed unchanged to command
                ' 3.
                iSerieLlave = lp1
                lvResultados.Items.Add("  >> Llave CRONOS encontrada. Serie: " & iSerieLlave)
                p1 = 3
                result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                If result4ND = 0 Then
                    ' lectura del status de la llave
                    p1 = 12
                    ' Module 6 is the one pBlanquearLlaveFisica sets to 1. Finding it on only adds
                    ' a red line and does not change Valida.
                    p2 = &H6
                    result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                    If result4ND = 0 Then
                        ' p3 is tested after the call as the module's state. Before the call, it
                        ' holds whatever the previous call left in it.
                        If p3 = 1 Then
                            Dim lvit As New ListViewItem
                            lvit.Text = "  >> Esta llave fue migrada a DIGITAL"
                            lvit.ForeColor = Color.Red
                            lvResultados.Items.Add(lvit)
                        End If
                    End If
                    p1 = 12
                    ' Module 15 also counts as AsisXXI. Either 15 or 13 being on sets both AsisXXI
                    ' and Valida.
                    p2 = &HF
                    result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                    If result4ND = 0 Then
                        If p3 = 1 Then
                            Dim lvit As New ListViewItem
                            lvit.Text = "  >> AsisXXI 1.X = ACTIVO"
                            lvit.ForeColor = Color.Green
                            lvResultados.Items.Add(lvit)
                            oLlave.AsisXXI = True
                            oLlave.Valida = True
                        End If
                    End If
                    p1 = 12
                    p2 = &HD
                    result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                    If result4ND = 0 Then
                        If p3 = 1 Then
                            Dim lvit As New ListViewItem
                            lvit.Text = "  >> CRONOS XXI - AsisXXI: ACTIVO"
                            lvit.ForeColor = Color.Green
                            lvResultados.Items.Add(lvit)
                            oLlave.AsisXXI = True
                            oLlave.Valida = True
                        End If
                    End If
                    'existe vencimiento ? 
                    p1 = 5
                    ' Reads the eight bytes at position 0, which pGrabarLlave fills with the
                    ' expiry date.
                    p2 = &H0
                    p3 = 8
                    result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                    If result4ND = 0 Then
                        Message = ""
                        For k = 0 To 7
                            Message = Message & Convert.ToChar(buffer(k))
                        Next
                        ' Eight characters are always appended, so Vencimiento takes them whenever
                        ' the read succeeds, digits or not. Only a numeric value is logged, and
                        ' pGenerarLlaveDigital maps a non-numeric one to 99999999.
                        If Message.Length > 0 Then
                            oLlave.Vencimiento = Message
                            If IsNumeric(Message) Then
                                lvResultados.Items.Add("    >> (byte 0 a 8) Vencimiento AsisXXI: " + Message)
                            End If
                        End If
                    End If

                    p1 = 12
                    ' Module 14 on means F22net, and it also makes the key valid.
                    p2 = &HE
                    result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                    If result4ND = 0 Then
                        If p3 = 1 Then
                            Dim lvit As New ListViewItem
                            lvit.Text = "  >> CRONOS XXI - F22net: ACTIVO"
                            lvit.ForeColor = Color.Green
                            lvResultados.Items.Add(lvit)
                            oLlave.F22net = True
                            oLlave.Valida = True
                        End If
                    End If
                    'chekin
                    p1 = 12
                    ' Module 12 on means Chekin XXI, and it also makes the key valid.
                    p2 = &HC
                    result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                    If result4ND = 0 Then
                        If p3 = 1 Then
                            Dim lvit As New ListViewItem
                            lvit.Text = "  >> CCRONOS XXI - Chekin XXI: ACTIVO"
                            lvit.ForeColor = Color.Green
                            lvResultados.Items.Add(lvit)
                            oLlave.Valida = True
                            oLlave.ChekinXXI = True
                        End If
                    End If

                    p1 = 12
                    ' Modules 4, 3 and 5 are the CC asistencia, accesos and comedor modules. Their
                    ' state is logged, but sets no oLlave flag and does not count towards Valida.
                    p2 = &H4
                    result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                    If result4ND = 0 Then
                        If p3 = 1 Then
                            Dim lvit As New ListViewItem
                            lvit.Text = "  >> CRONOS CONTROL - Modulo Asistencia ACTIVO"
                            lvit.ForeColor = Color.Green
                            lvResultados.Items.Add(lvit)
                        End If
                    End If

                    p1 = 5
                    ' Position 32 is where pGrabarLlave writes the asistencia count as four
                    ' digits.
                    p2 = &H20
                    p3 = 8
                    result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                    If result4ND = 0 Then
                        Message = ""
                        For k = 0 To 7
                            Message = Message & Convert.ToChar(buffer(k))
                        Next
                    End If

                    p1 = 12
                    p2 = &H3
                    result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                    If result4ND = 0 Then
                        If p3 = 1 Then
                            Dim lvit As New ListViewItem
                            lvit.Text = "  >> CRONOS CONTROL - Modulo Accesos: ACTIVO"
                            lvit.ForeColor = Color.Green
                            lvResultados.Items.Add(lvit)
                        End If
                    End If
                    p1 = 5
                    ' Position 24 is where pGrabarLlave writes the accesos count.
                    p2 = &H18
                    p3 = 8
                    result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                    If result4ND = 0 Then
                        Message = ""
                        For k = 0 To 7
                            Message = Message & Convert.ToChar(buffer(k))
                        Next
                    End If

                    p1 = 12
                    p2 = &H5
                    result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                    If result4ND = 0 Then
                        If p3 = 1 Then
                            Dim lvit As New ListViewItem
                            lvit.Text = "  >> CRONOS CONTROL - Modulo Comedor ACTIVO"
                            lvit.ForeColor = Color.Green
                            lvResultados.Items.Add(lvit)
                        End If
                    End If

                    p1 = 5
                    ' Position 40 is where pGrabarLlave writes the comedor count.
                    p2 = &H28
                    p3 = 8
                    result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                    If result4ND = 0 Then
                        Message = ""
                        For k = 0 To 7
                            Message = Message & Convert.ToChar(buffer(k))
                        Next
                    End If
                    '
                    ' lee licencias sistema
                    '
                    p1 = 12
                    ' Module 1 is the system module, which pGrabarLlave sets only when at least
                    ' one CC count was written.
                    p2 = &H1
                    result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                    If result4ND = 0 Then

                    End If

                    p1 = 5
                    ' Position 8 holds the system total written by pGrabarLlave.
                    p2 = &H8
                    p3 = 8
                    result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                    If result4ND = 0 Then
                        Message = ""
                        For k = 0 To 7
                            Message = Message & Convert.ToChar(buffer(k))
                        Next
                    End If
                    '
                    ' lee licencias comunicacion
                    '
                    p1 = 12
                    ' Module 2 is the communication module set alongside module 1.
                    p2 = &H2
                    result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                    If result4ND = 0 Then

                    End If

                    p1 = 5
                    ' Position 16 holds the communication total.
                    p2 = &H10
                    p3 = 8
                    result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                    If result4ND = 0 Then
                        Message = ""
                        For k = 0 To 7
                            Message = Message & Convert.ToChar(buffer(k))
                        Next
                    End If

                    ' Closes the session. It is reached only when the open succeeded.
                    p1 = 4
                    result4ND = oLlaveXXI.Rockey(p1, handle, lp1, lp2, p2, p3, p4, p5, buffer)
                Else
                    lvResultados.Items.Add(" >> Fallo la operacion de apertura de llave")
                End If
            Else
                lvResultados.Items.Add(" >> No se encontro ninguna llaver CRONOS")
                lvResultados.Items.Add(" >> en ningun puerto USB")
            End If
            ' This runs on every path that does not throw, so a missing key or a failed open also
            ' ends with this red line when Valida is false.
            If Not oLlave.Valida Then
                Dim lvit As New ListViewItem
                lvit.Text = "LLAVE FISICA INVALIDA"
                lvit.ForeColor = Color.Red
                lvResultados.Items.Add(lvit)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnLeerLlave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeerLlave.Click
        ' Reads and logs the key without writing anything, and without the version check that
        ' btnGenerarDigital_Click performs first.
        lvResultados.Items.Clear()
        pLeerLlaveRockey()
    End Sub


    Private Sub btnLeer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeer.Click
        Dim iVersionMayor As Integer
        Dim versionprg As String

        ' The missing-file message is added before the list is cleared, so it appears below the
        ' previous results.
        If Not IO.File.Exists(txtArchivo.Text) Then
            lvResultados.Items.Add("No se encontro el archivo seleccionado. Verifique.")
            btnLeer.Pulse()
            Exit Sub
        End If
        lvResultados.Items.Clear()
        lvResultados.Items.Add("Validacion Cronos XXI")

        versionprg = System.Diagnostics.FileVersionInfo.GetVersionInfo(txtArchivo.Text).FileVersion
        ' Applies the same major-version rule as btnGenerarDigital_Click, but only reports it and
        ' reads no key.
        iVersionMayor = Int(Val(versionprg))

        Dim lvit As New ListViewItem
        If iVersionMayor >= 5 Then
            lvit.Text = "  >> Version Cronos XXI = " & versionprg & " -> VALIDA"
            lvit.ForeColor = Color.Green
            lvResultados.Items.Add(lvit)
        Else
            lvit.Text = "  >> Version Cronos XXI = " & versionprg & " -> INVALIDA"
            lvit.ForeColor = Color.Red
            lvResultados.Items.Add(lvit)

        End If
    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim openFile As New OpenFileDialog
        Dim sArchivo As String

        openFile.Filter = "Ejecutables (*.exe)|*.exe|Todos los archivos (*.*)|*.*"
        ' FilterIndex 1 selects the executables filter. Cancelling the dialog leaves txtArchivo
        ' unchanged.
        openFile.FilterIndex = 1
        openFile.InitialDirectory = My.Application.Info.DirectoryPath
        If openFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            sArchivo = openFile.FileName
            txtArchivo.Text = sArchivo
        End If
    End Sub

    Private Sub ButtonItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem4.Click
        ' Replaces the results list with the application's assembly metadata.
        lvResultados.Items.Clear()
        lvResultados.Items.Add("Acerca de ...")
        lvResultados.Items.Add("Producto: " + My.Application.Info.ProductName)
        lvResultados.Items.Add("Compañia: " + My.Application.Info.CompanyName)
        lvResultados.Items.Add("Version: " + My.Application.Info.Version.ToString)

    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim a_pass As rSeguridad = Nothing
        a_pass.clave = "000000"
        FileOpen(1, My.Application.Info.DirectoryPath + "\mspass.dll", OpenMode.Binary, OpenAccess.Write, OpenShare.LockWrite)
        FilePut(1, a_pass)
        FileClose(1)
    End Sub

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
