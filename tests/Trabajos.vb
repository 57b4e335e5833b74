''' <summary>
''' One test for each job of the program, through its own window, menus and dialogs.
''' </summary>
Public Class Trabajos
    ''' <summary>
    ''' Three dialogues, each closed by &lt;END&gt; and a blank line, followed by free-space text
    ''' with no line break after it. The tests expect three dialogues from it, so the trailing text
    ''' is not counted as one.
    ''' </summary>
    Private Const INGLES As String = "Hola*" & vbCrLf & "mundo<END>" & vbCrLf & vbCrLf & "Adios<END>" & vbCrLf & vbCrLf & "Tres<END>" & vbCrLf & vbCrLf & "[$7B]  "
    ''' <summary>
    ''' The first dialogue as both boxes show it, between a leading and a trailing line break.
    ''' </summary>
    Private Const DIALOGO1 As String = vbCrLf & "Hola*" & vbCrLf & "mundo<END>" & vbCrLf

    ''' <summary>
    ''' Writes INGLES to a file and opens it through the menu, answering the file dialog with that
    ''' file's path.
    ''' </summary>
    Private Shared Sub AbrirIngles(ByVal f As FF5e)
        Pulsar(Sub() f.AbrirScriptEnInglésToolStripMenuItem.PerformClick(), Archivo("ingles.txt", INGLES))
    End Sub

    ''' <summary>
    ''' Runs the program's own start-up on the forms' thread. Main only returns once its window is
    ''' closed, so a timer reads the window's top-level menu texts and then closes it.
    ''' </summary>
    <Fact>
    Sub Arranque_abre_la_ventana_principal_que_luego_se_cierra()
        Dim ventana As FF5e = Nothing
        Dim menus As String = Nothing
        EnFormulario(Sub()
                         ' Disposes the default instance before start-up, so the window that Main
                         ' shows is a new one.
                         My.Forms.FF5e.Dispose()
                         Dim reloj As New System.Windows.Forms.Timer With {.Interval = 50}
                         AddHandler reloj.Tick, Sub()
                                                    For Each f In Application.OpenForms.OfType(Of FF5e)().ToArray()
                                                        ventana = f
                                                        menus = Join(f.MenuStrip1.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToArray(), ",")
                                                        f.Close()
                                                    Next
                                                End Sub
                         reloj.Start()
                         My.MyApplication.Main(New String() {})
                         reloj.Dispose()
                     End Sub)
        ' Three top-level menus, in this order.
        Assert.Equal("Archivo,Herramientas,Acerca..", menus)
        Assert.True(ventana.IsDisposed)
    End Sub

    <Fact>
    Sub Abrir_ROM_muestra_su_ruta_y_otro_clic_la_cierra()
        EnVentana(Sub(f)
                      ' A one-byte file is enough for the ROM to open: no message, and its path is
                      ' shown.
                      Dim rom = Archivo("rom.smc", "x")
                      Assert.Empty(Pulsar(Sub() f.AbrirROMFF5HackeadaEnEspañolToolStripMenuItem.PerformClick(), rom))
                      Assert.Equal(rom, f.Caja_texto.Text)
                      ' A second click while a ROM is loaded closes it, asks to try again and
                      ' opens no dialog.
                      Assert.Equal({"Hay una ROM cargada en memoria, ahora está siendo cerrada. Intente nuevamente"}, Pulsar(Sub() f.AbrirROMFF5HackeadaEnEspañolToolStripMenuItem.PerformClick()))
                      Assert.Equal("", f.Caja_texto.Text)
                  End Sub)
    End Sub

    <Fact>
    Sub Abrir_Tabla_muestra_su_ruta_y_otro_clic_la_cierra()
        EnVentana(Sub(f)
                      Dim tabla = Interfaz.Tabla()
                      Assert.Empty(Pulsar(Sub() f.abrirtabla2.PerformClick(), tabla))
                      Assert.Equal(tabla, f.Caja_texto3.Text)
                      ' The table behaves the same way: a second click closes it without a dialog.
                      Assert.Equal({"Ya hay una Tabla cargada, se ha cerrado. Vuelva a intentarlo"}, Pulsar(Sub() f.abrirtabla2.PerformClick()))
                      Assert.Equal("", f.Caja_texto3.Text)
                  End Sub)
    End Sub

    <Fact>
    Sub Dumpear_descodifica_el_bloque_por_la_tabla()
        EnVentana(Sub(f)
                      ' Block 4's start gets bytes traced against Tabla(). 41 42 gives "AB"; the
                      ' line code 01 gives "*" and a break; 43 gives "C"; the end code 00 gives
                      ' "<END>" and a blank line. 7B has no entry and becomes "[$7B]". The pair 12
                      ' 34 gives "Q", 0A 0B gives "{ab}", 80 gives "xy" and 05 gives "<Nombre>".
                      ' The next 00 ends the second string. Of block 4's 131 bytes, 13 are used,
                      ' so the other 118 are FF and show as spaces.
                      Cargar(f, Rom("rom.smc", 2556416, &H41, &H42, 1, &H43, 0, &H7B, &H12, &H34, &HA, &HB, &H80, 5, 0), Tabla())
                      AbrirIngles(f)
                      f.txtmodificado.Text = "uno"
                      Assert.Equal({"Comienza el dumpeo del bloque 4. Por favor, espere...", "¡¡Has Dumpeado el bloque miscelania de texto en la Caja!!"}, Pulsar(Sub() f.Miscelania1ToolStripMenuItem1.PerformClick()))
                      Assert.Equal("AB*" & vbCrLf & "C<END>" & vbCrLf & vbCrLf & "[$7B]Q{ab}xy<Nombre><END>" & vbCrLf & vbCrLf & Space(118), f.txtmodificado1.Text)
                      ' Two end codes were read, and TextBox1 shows 2.
                      Assert.Equal("2", f.TextBox1.Text)
                      Assert.Equal("4", f.txtbloque_actual.Text)
                      ' Clearing the translated box for the dump keeps the dialogue's translation.
                      Dim ruta = Path.Combine(carpeta, "tras_dumpeo.FF5")
                      ' Saving writes dialogue 1 from its edited text, then the rest from the
                      ' English script.
                      Pulsar(Sub() f.GuardarCambiosEnElScriptTraducidoToolStripMenuItem.PerformClick(), ruta)
                      Assert.StartsWith("uno" & vbCrLf & "Adios", File.ReadAllText(ruta))
                  End Sub)
    End Sub

    <Fact>
    Sub Guardar_dumpeo_escribe_la_caja_de_insercion()
        EnVentana(Sub(f)
                      f.txtmodificado1.Text = "AB<END>" & vbCrLf & vbCrLf & "C"
                      Dim ruta = Path.Combine(carpeta, "dumpeo.FF5")
                      ' The file gets the insertion box's text exactly.
                      Assert.Equal({"¡Has guardado tu Script en formato .FF5"}, Pulsar(Sub() f.GuardarDUMPEOSDESCRIPTDesdeLaCajaDeInserciónToolStripMenuItem.PerformClick(), ruta))
                      Assert.Equal(f.txtmodificado1.Text, File.ReadAllText(ruta))
                      f.txtmodificado1.Text = "otro"
                      ' Cancelling shows no message and keeps the earlier file.
                      Assert.Empty(Pulsar(Sub() f.GuardarDUMPEOSDESCRIPTDesdeLaCajaDeInserciónToolStripMenuItem.PerformClick(), ""))
                      Assert.NotEqual("otro", File.ReadAllText(ruta))
                  End Sub)
    End Sub

    ''' <summary>
    ''' The script's last line is text with no line break after it, as a saved dump's free space is.
    ''' </summary>
    <Fact>
    Sub Abrir_script_en_ingles_lo_parte_en_dialogos_y_muestra_el_primero()
        EnVentana(Sub(f)
                      AbrirIngles(f)
                      ' etiqueta5 holds the dialogue count and etiqueta7 the current dialogue's
                      ' number. The translated box starts as a copy of the English one.
                      Assert.Equal("3", f.etiqueta5.Text)
                      Assert.Equal("1", f.etiqueta7.Text)
                      Assert.Equal(DIALOGO1, f.txtscript_ingles.Text)
                      Assert.Equal(DIALOGO1, f.txtmodificado.Text)
                  End Sub)
    End Sub

    <Fact>
    Sub Abrir_script_a_editar_llena_los_dialogos_traducidos()
        EnVentana(Sub(f)
                      ' The translated script needs the English one open first.
                      Assert.Equal({"Por favor, abra el script original antes de abrir el script a traducir"}, Pulsar(Sub() f.Abrir_script.PerformClick()))
                      AbrirIngles(f)
                      Pulsar(Sub() f.Abrir_script.PerformClick(), Archivo("traducido.FF5", "Buenas<END>" & vbCrLf & vbCrLf & "Chao<END>" & vbCrLf & vbCrLf & "Fin<END>" & vbCrLf & vbCrLf))
                      ' The translated file is split the same way, and its first dialogue is
                      ' framed by line breaks like DIALOGO1.
                      Assert.Equal(vbCrLf & "Buenas<END>" & vbCrLf, f.txtmodificado.Text)
                      Assert.Equal(DIALOGO1, f.txtscript_ingles.Text)
                      ' Typing a number and pressing no jumps to that dialogue. The last one keeps
                      ' the file's closing blank line.
                      f.txtbuscar.Text = "3"
                      f.no.PerformClick()
                      Assert.Equal(vbCrLf & "Fin<END>" & vbCrLf & vbCrLf, f.txtmodificado.Text)
                      ' Cancelling either open again keeps what was edited.
                      f.txtmodificado.Text = "editado"
                      Pulsar(Sub() f.Abrir_script.PerformClick(), "")
                      Pulsar(Sub() f.AbrirScriptEnInglésToolStripMenuItem.PerformClick(), "")
                      Assert.Equal("editado", f.txtmodificado.Text)
                  End Sub)
    End Sub

    <Fact>
    Sub Siguiente_anterior_y_buscar_cambian_de_dialogo_y_guardan_lo_editado()
        EnVentana(Sub(f)
                      ' Before a script is open, the buttons wait and typing is not stored.
                      Assert.False(f.foward.Enabled Or f.back.Enabled Or f.no.Enabled)
                      ' Text typed before a script is open goes nowhere.
                      f.txtmodificado.Text = "antes"
                      AbrirIngles(f)
                      ' There is no previous dialogue at the first one.
                      Assert.False(f.back.Enabled)
                      ' The edit is stored when leaving the dialogue; the jump back to 1 below
                      ' shows "uno" again.
                      f.txtmodificado.Text = "uno"
                      f.foward.PerformClick()
                      Assert.Equal(vbCrLf & "Adios<END>" & vbCrLf, f.txtscript_ingles.Text)
                      Assert.True(f.back.Enabled)
                      f.foward.PerformClick()
                      Assert.Equal("3", f.etiqueta7.Text)
                      ' At the last dialogue, 3 of 3, forward is disabled.
                      Assert.False(f.foward.Enabled)
                      f.back.PerformClick()
                      Assert.Equal("2", f.etiqueta7.Text)
                      f.txtbuscar.Text = "1"
                      f.no.PerformClick()
                      Assert.Equal("uno", f.txtmodificado.Text)
                      Assert.False(f.back.Enabled)
                      Assert.True(f.foward.Enabled)
                      ' Dialogue 4 is past the count of 3, so it is refused with a message and the
                      ' view stays on dialogue 1.
                      f.txtbuscar.Text = "4"
                      Assert.Equal({"¡¡Has sobrepasado el máximo de diálogos existentes!!"}, Pulsar(Sub() f.no.PerformClick()))
                      Assert.Equal("1", f.etiqueta7.Text)
                      ' With a one-dialogue script there is no next dialogue, so forward stays
                      ' off.
                      Pulsar(Sub() f.AbrirScriptEnInglésToolStripMenuItem.PerformClick(), Archivo("solo.txt", "Solo<END>" & vbCrLf & vbCrLf))
                      Assert.False(f.foward.Enabled)
                  End Sub)
    End Sub

    <Fact>
    Sub Editar_el_dialogo_cuenta_sus_bytes_y_avisa_si_se_pasa()
        EnVentana(Sub(f)
                      AbrirIngles(f)
                      ' Counts characters with each line break as one. DIALOGO1 gives 1 + 5 + 1 +
                      ' 10 + 1 = 18, and a space follows the number.
                      Assert.Equal("18 ", f.etiqueta8.Text)
                      f.txtmodificado.Text = DIALOGO1 & "extra"
                      ' Five more characters make 23, past the original's 18, so the warning
                      ' shows.
                      Assert.Equal("23 ", f.etiqueta6.Text)
                      Assert.Equal("Has sobrepasado el número de caracteres del guión original", f.Labelxd.Text)
                      f.txtmodificado.Text = "Hola" & vbCrLf
                      ' "Hola" plus one break is 5, at most 18, so the warning is cleared.
                      Assert.Equal("5 ", f.etiqueta6.Text)
                      Assert.Equal("", f.Labelxd.Text)
                  End Sub)
    End Sub

    <Fact>
    Sub Boton_2_copia_el_dialogo_en_ingles_al_traducido()
        EnVentana(Sub(f)
                      AbrirIngles(f)
                      f.txtmodificado.Text = "otro"
                      ' Copies the English dialogue over whatever was typed.
                      f.ToolStripButton2.PerformClick()
                      Assert.Equal(DIALOGO1, f.txtmodificado.Text)
                  End Sub)
    End Sub

    <Fact>
    Sub Limpiar_pantalla_vacia_las_cajas_desde_el_menu_y_el_boton_1()
        EnVentana(Sub(f)
                      AbrirIngles(f)
                      ' Runs once through the menu item and once through button 1. Each pass first
                      ' moves forward so the boxes are filled before clearing.
                      For Each limpiar In {f.LimpiarPantallaPuedeSerDeUtilidadXDToolStripMenuItem, DirectCast(f.ToolStripButton1, ToolStripItem)}
                          f.foward.PerformClick()
                          limpiar.PerformClick()
                          Assert.Equal("", f.txtscript_ingles.Text & f.txtmodificado.Text)
                          ' Each of the three labels reads "0".
                          Assert.Equal("000", f.etiqueta7.Text & f.etiqueta8.Text & f.etiqueta6.Text)
                      Next
                  End Sub)
    End Sub

    <Fact>
    Sub Guardar_cambios_escribe_todos_los_dialogos()
        EnVentana(Sub(f)
                      AbrirIngles(f)
                      f.txtmodificado.Text = "uno"
                      Dim ruta = Path.Combine(carpeta, "guardado.FF5")
                      Assert.Equal({"¡¡Se ha guardado el script!!"}, Pulsar(Sub() f.GuardarCambiosEnElScriptTraducidoToolStripMenuItem.PerformClick(), ruta))
                      ' Each dialogue is written without its leading break. The edited first one
                      ' becomes "uno" and a break. The trailing free-space text is not written.
                      Assert.Equal("uno" & vbCrLf & "Adios<END>" & vbCrLf & vbCrLf & "Tres<END>" & vbCrLf, File.ReadAllText(ruta))
                      f.txtmodificado.Text = "dos"
                      ' Cancelling shows no message and leaves the file as it was.
                      Assert.Empty(Pulsar(Sub() f.GuardarCambiosEnElScriptTraducidoToolStripMenuItem.PerformClick(), ""))
                      Assert.StartsWith("uno", File.ReadAllText(ruta))
                  End Sub)
    End Sub

    <Fact>
    Sub Buscar_encuentra_una_palabra_y_la_siguiente()
        EnVentana(Sub(f)
                      AbrirIngles(f)
                      f.txtmodificado.Text = "uno dos uno"
                      f.BuscarPalabrasToolStripMenuItem.PerformClick()
                      Dim s = My.Forms.search
                      Assert.True(s.Visible)
                      s.txtpalabra.Text = "uno"
                      s.Option1.Checked = True
                      ' Option1 searches the translated box. Its first find reports one word even
                      ' though "uno" appears twice.
                      Assert.Equal({"Encontré 1 palabra" & vbNewLine}, Pulsar(Sub() s.Button1.PerformClick()))
                      Assert.Equal({"Se encontró otra palabra!"}, Pulsar(Sub() s.Button2.PerformClick()))
                      ' The second "uno" starts after "uno dos ", at index 8.
                      Assert.Equal(8, f.txtmodificado.SelectionStart)
                      Assert.Equal({"No se encontraron más palabras iguales"}, Pulsar(Sub() s.Button2.PerformClick()))
                      ' Option2 searches the English box. It holds "mundo" but not "uno", since
                      ' "mundo" contains "undo" and not "uno".
                      s.Option2.Checked = True
                      s.txtpalabra.Text = "mundo"
                      Assert.Equal({"Encontré 1 palabra" & vbNewLine}, Pulsar(Sub() s.Button1.PerformClick()))
                      s.txtpalabra.Text = "uno"
                      Assert.Equal({"No se encontró palabra"}, Pulsar(Sub() s.Button1.PerformClick()))
                      s.Visible = False
                      ' Button 4 shows the search window again; it is hidden once more after the
                      ' check.
                      f.ToolStripButton4.PerformClick()
                      Assert.True(s.Visible)
                      s.Visible = False
                  End Sub)
    End Sub

    <Fact>
    Sub Abrir_script_a_insertar_llena_la_caja_de_insercion()
        EnVentana(Sub(f)
                      Dim ruta = Archivo("insertar.FF5", "AB<END>" & vbCrLf & vbCrLf & "C")
                      Assert.Empty(Pulsar(Sub() f.AbrirScriptAInsertarToolStripMenuItem.PerformClick(), ruta))
                      Assert.Equal(ruta, f.Caja_texto6.Text)
                      ' The path goes to Caja_texto6, and the box gets the file's text with a line
                      ' break added at its end.
                      Assert.Equal("AB<END>" & vbCrLf & vbCrLf & "C" & vbCrLf, f.txtmodificado1.Text)
                  End Sub)
    End Sub

    <Fact>
    Sub Insertar_escribe_el_script_en_la_ROM_y_recalcula_los_punteros()
        EnVentana(Sub(f)
                      Dim rom = Interfaz.Rom("insertar.smc", 0)
                      ' Encoded by the table in reverse. "*" and its break become 01; each "<END>"
                      ' becomes 00, and its blank line writes nothing. Tags, pairs and letters map
                      ' back to their bytes.
                      ParaInsertar(f, rom, "AB*" & vbCrLf & "C<END>" & vbCrLf & vbCrLf & "[$7B]{ab}xy<Nombre><END>" & vbCrLf & vbCrLf)
                      f.txtbloque_actual.Text = "1"
                      ' The menu job answers three messages: start, insertion and pointers.
                      Assert.Equal({"Comienza la inserci{on del bloque de texto. Por favor, espere...", "¡¡Acabas de insertar tu script exitosamente, por favor espere...!!", "¡¡¡¡¡Acabas de recalcular los punteros de tu ROM de Final Fantasy V!!!!!"}, Pulsar(Sub() f.InsertarElScriptYCalcularPunterosRespectivamenteToolStripMenuItem.PerformClick()))
                      Dim datos = File.ReadAllBytes(rom)
                      ' Block 1 starts at 2163200. The 11 encoded bytes are followed by untouched
                      ' FF.
                      Assert.Equal(New Byte() {&H41, &H42, 1, &H43, 0, &H7B, &HA, &HB, &H80, 5, 0, &HFF, &HFF, &HFF}, datos.Skip(2163200).Take(14))
                      ' The first slot stays; the next ones point past each end byte, plus C00000 less 512.
                      Assert.Equal(New Byte() {&HFF, &HFF, &HFF, 5, 0, &HE1, &HB, 0, &HE1, &HFF, &HFF, &HFF}, datos.Skip(2102768).Take(12))
                      ' After the menu insertion the ROM is closed and its path cleared.
                      Assert.Equal("", f.Caja_texto.Text)
                  End Sub)
    End Sub

    <Fact>
    Sub Boton_5_inserta_en_el_bloque_elegido_y_conserva_la_ROM()
        EnVentana(Sub(f)
                      Dim rom = Interfaz.Rom("boton5.smc", 0)
                      ParaInsertar(f, rom, "A<END>" & vbCrLf)
                      ' Button 5 also needs a block chosen first.
                      Assert.Equal({"Por favor escoja en qué bloque va a insertar éste script"}, Pulsar(Sub() f.ToolStripButton5.PerformClick()))
                      Dim inicios = {2163200, 2228736, 2294272}
                      Dim punteros = {2102768, 2105441, 2108180}
                      For b = 1 To 3
                          f.txtbloque_actual.Text = b
                          Assert.Equal(3, Pulsar(Sub() f.ToolStripButton5.PerformClick()).Count)
                          Dim datos = File.ReadAllBytes(rom)
                          ' Each block's second pointer: "A<END>" puts the second string at offset
                          ' 2. For block 2 that is 2228736 + 2 + &HC00000 - 512 = &HE20002.
                          Dim puntero = inicios(b - 1) + 2 + &HC00000 - 512
                          Assert.Equal(New Byte() {&H41, 0}, datos.Skip(inicios(b - 1)).Take(2))
                          ' The pointer sits in the block's second slot, 3 bytes past its table
                          ' start, low byte first.
                          Assert.Equal(New Byte() {puntero And &HFF, (puntero >> 8) And &HFF, puntero >> 16}, datos.Skip(punteros(b - 1) + 3).Take(3))
                      Next
                      ' Unlike the menu job, button 5 leaves the ROM open.
                      Assert.Equal(rom, f.Caja_texto.Text)
                      ' Text shorter than the script's file is padded with spaces; a tag left open ends it.
                      f.txtmodificado1.Text = "C" & vbCrLf
                      Assert.Equal(3, Pulsar(Sub() f.ToolStripButton5.PerformClick()).Count)
                      ' Tabla() maps FF to a space, so the padding after "C" shows up as FF bytes.
                      Assert.Equal(New Byte() {&H43, &HFF}, File.ReadAllBytes(rom).Skip(2294272).Take(2))
                      f.txtmodificado1.Text = "A<Nom"
                      Assert.Equal(3, Pulsar(Sub() f.ToolStripButton5.PerformClick()).Count)
                      Assert.Equal(New Byte() {&H41, &HFF}, File.ReadAllBytes(rom).Skip(2294272).Take(2))
                  End Sub)
    End Sub

    <Fact>
    Sub Acerca_muestra_su_mensaje()
        EnVentana(Sub(f)
                      ' Acerca answers a single message.
                      Assert.StartsWith("Programado por: Traductor Ejemplo", Pulsar(Sub() f.AcercaToolStripMenuItem.PerformClick()).Single())
                  End Sub)
    End Sub

    <Fact>
    Sub Salir_cierra_la_ventana()
        EnVentana(Sub(f)
                      ' Salir closes and disposes the main window.
                      f.SalirToolStripMenuItem.PerformClick()
                      Assert.True(f.IsDisposed)
                  End Sub)
    End Sub
End Class
