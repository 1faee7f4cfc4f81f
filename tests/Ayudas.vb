' The key is one stand-in shared by the whole process, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the window as the program makes it, its log, its modal dialogs, and the
''' flags and memory of the stand-in key read through Rockey4ND.Rockey.
''' </summary>
Module Ayudas

    ''' <summary>A program file whose FileVersion (10.1.0.0) Verificar takes as valid: this test assembly.</summary>
    Public ReadOnly ProgramaValido As String = GetType(Ayudas).Assembly.Location
    ''' <summary>A program file whose FileVersion (1.0.0.0) Verificar refuses: the program itself.</summary>
    Public ReadOnly ProgramaViejo As String = GetType(formPrincipal).Assembly.Location

    Function AbrirVentana() As formPrincipal
        Dim f As New formPrincipal
        f.Show()
        Return f
    End Function

    Function Lineas(f As formPrincipal) As List(Of String)
        Return f.lvResultados.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToList
    End Function

    ''' <summary>Clicks an item of the window's left bar, as the user does.</summary>
    Sub ClickEnBarra(f As formPrincipal, item As String)
        DirectCast(f.ExplorerBar1.Controls(item), Button).PerformClick()
    End Sub

    ''' <summary>Copies a program file into a new folder of its own and returns the copy's path.</summary>
    Function CopiaEnCarpetaNueva(programa As String) As String
        Dim carpeta = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(carpeta)
        Dim copia = IO.Path.Combine(carpeta, "programa.exe")
        IO.File.Copy(programa, copia)
        Return copia
    End Function

    ''' <summary>
    ''' Runs accion, and hands the first modal window that opens meanwhile to enDialogo. Returns the
    ''' dialog's title, or Nothing when none opened.
    ''' </summary>
    Function ConDialogo(enDialogo As Action(Of Form), accion As Action) As String
        Dim titulo As String = Nothing
        Dim reloj As New Timer With {.Interval = 200}
        AddHandler reloj.Tick, Sub()
                                   Dim dialogo = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(o) Not TypeOf o Is formPrincipal)
                                   If dialogo IsNot Nothing Then
                                       reloj.Stop()
                                       titulo = dialogo.Text
                                       enDialogo(dialogo)
                                   End If
                               End Sub
        reloj.Start()
        accion()
        reloj.Dispose()
        Return titulo
    End Function

    ''' <summary>Finds and opens the stand-in key, runs one command, and returns its second word (p2).</summary>
    Function Llave(comando As UShort, p1 As UShort, p2 As UShort, Optional buffer As Byte() = Nothing) As UShort
        Dim rockey As New Rockey4ND
        Dim handle, lp1, lp2 As UInteger
        Dim p3, p4 As UShort
        Dim paso As UShort = 1
        If buffer Is Nothing Then buffer = New Byte(1023) {}
        rockey.Rockey(paso, handle, lp1, lp2, p1, p2, p3, p4, buffer)
        paso = 3
        rockey.Rockey(paso, handle, lp1, lp2, p1, p2, p3, p4, buffer)
        Assert.Equal(0US, rockey.Rockey(comando, handle, lp1, lp2, p1, p2, p3, p4, buffer))
        Return p2
    End Function

    Function Flag(modulo As UShort) As UShort
        Return Llave(12, modulo, 0)
    End Function

    Function Memoria(direccion As UShort, largo As UShort) As String
        Dim buffer(1023) As Byte
        Llave(5, direccion, largo, buffer)
        Return Encoding.ASCII.GetString(buffer, 0, largo)
    End Function

    ''' <summary>Plugs the key in and leaves it blank: every flag 0, every byte 0.</summary>
    Sub LlaveEnBlanco()
        Rockey4ND.Conectada = True
        Llave(6, 0, 1024)
        For modulo As UShort = 0 To 63
            Llave(11, modulo, 0)
        Next
    End Sub

End Module
