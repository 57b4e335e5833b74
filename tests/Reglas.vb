''' <summary>
''' The rules, branches and error paths that the jobs rest on.
''' </summary>
Public Class Reglas
    ''' <summary>
    ''' Each of the six dump items reads its block from a fixed start for a fixed length, and
    ''' records which block it was. Pairs items(i) with inicios(i) and largos(i) as block i + 1.
    ''' </summary>
    <Fact>
    Sub Cada_item_de_dumpear_lee_su_propio_bloque_entero()
        EnVentana(Sub(f)
                      Dim items = {f.Bloque1EspañolToolStripMenuItem, f.Bloque2EspañolToolStripMenuItem, f.Bloque3EspañolToolStripMenuItem, f.Miscelania1ToolStripMenuItem1, f.Miscelania2ToolStripMenuItem1, f.Miscelania3ToolStripMenuItem1}
                      Dim inicios = {2163200, 2228736, 2294272, 2556416, 2556645, 2558720}
                      Dim largos = {64536, 64509, 29367, 131, 1776, 1551}
                      ' An all-FF image with nothing written, so every byte past the marker is FF,
                      ' which the table maps to a space.
                      Dim rom = Interfaz.Rom("bloques.smc", 0)
                      Using s = File.OpenWrite(rom)
                          ' Puts one byte, &H10 + i, at each block's start. That byte has no table
                          ' entry, so the dump shows it as a tag: block 1 gets &H10 and shows
                          ' "[$10]".
                          For i = 0 To 5
                              s.Position = inicios(i)
                              s.WriteByte(&H10 + i)
                          Next
                      End Using
                      Cargar(f, rom, Tabla())
                      For i = 0 To 5
                          ' Each dump answers two messages, its start and its end.
                          Assert.Equal(2, Pulsar(Sub() items(i).PerformClick()).Count)
                          ' The marker plus largos(i) - 1 spaces shows that the dump reads exactly
                          ' largos(i) bytes and stops on no end code. Block 4, for example, is
                          ' "[$13]" followed by 130 spaces, 131 bytes in all.
                          Assert.Equal("[$1" & i & "]" & Space(largos(i) - 1), f.txtmodificado1.Text)
                          ' The block number kept here is 1-based; insertion reads it later.
                          Assert.Equal(CStr(i + 1), f.txtbloque_actual.Text)
                      Next
                  End Sub)
    End Sub

    ''' <summary>
    ''' The ROM check comes before the table check. The start message already shows when only the
    ''' table is missing.
    ''' </summary>
    <Fact>
    Sub Dumpear_sin_ROM_o_sin_tabla_da_su_mensaje_y_no_dumpea()
        EnVentana(Sub(f)
                      Assert.Equal({"¡¡¡Por favor, necesita tener una ROM en memoria!!!"}, Pulsar(Sub() f.Bloque1EspañolToolStripMenuItem.PerformClick()))
                      Pulsar(Sub() f.AbrirROMFF5HackeadaEnEspañolToolStripMenuItem.PerformClick(), Interfaz.Rom("sintabla.smc", 0))
                      Assert.Equal({"Comienza el dumpeo del bloque 1. Por favor, espere...", "¡¡Error, necesita tener una TABLA cargada en memoria!!"}, Pulsar(Sub() f.Bloque1EspañolToolStripMenuItem.PerformClick()))
                      ' With no table, nothing reaches the insertion box.
                      Assert.Equal("", f.txtmodificado1.Text)
                  End Sub)
    End Sub

    ''' <summary>
    ''' Checks are made in the order block chosen, then ROM, then table. Each one stops the job with
    ''' its own message.
    ''' </summary>
    <Fact>
    Sub Insertar_sin_bloque_sin_ROM_o_sin_tabla_da_su_mensaje_y_no_escribe()
        EnVentana(Sub(f)
                      Dim insertar As Action = Sub() f.InsertarElScriptYCalcularPunterosRespectivamenteToolStripMenuItem.PerformClick()
                      Assert.Equal({"Por favor escoja en qué bloque va a insertar éste script"}, Pulsar(insertar))
                      ' Any block number lets the next check run.
                      f.txtbloque_actual.Text = "1"
                      Assert.Equal({"¡¡¡Por favor, necesita tener una ROM en memoria!!!"}, Pulsar(insertar))
                      Dim rom = Interfaz.Rom("noinsertar.smc", 0)
                      Pulsar(Sub() f.AbrirROMFF5HackeadaEnEspañolToolStripMenuItem.PerformClick(), rom)
                      ' Without a table the start message is still shown, then the error.
                      Assert.Equal({"Comienza la inserci{on del bloque de texto. Por favor, espere...", "¡¡Error, necesita tener una TABLA cargada en memoria!!"}, Pulsar(insertar))
                      ' The failed insertion leaves the ROM open; its path is still shown.
                      Assert.Equal(rom, f.Caja_texto.Text)
                      ' Every byte of the image is still FF, so nothing was written.
                      Assert.True(File.ReadAllBytes(rom).All(Function(b) b = &HFF))
                  End Sub)
    End Sub

    <Fact>
    Sub Cancelar_los_dialogos_de_abrir_da_su_mensaje()
        EnVentana(Sub(f)
                      ' The empty name cancels each dialog. Cancelling the table dialog answers
                      ' two messages; the other two answer one.
                      Assert.Equal({"No hay una ROM de Final Fantasy V hackeada al español cargada en memoria"}, Pulsar(Sub() f.AbrirROMFF5HackeadaEnEspañolToolStripMenuItem.PerformClick(), ""))
                      Assert.Equal({"Por favor, necesitas cargar una Tabla en memoria", "Por favor piense bien qué clase de Tabla va a usar"}, Pulsar(Sub() f.abrirtabla2.PerformClick(), ""))
                      Assert.Equal({"No hay una script de Final Fantasy V cargado en memoria"}, Pulsar(Sub() f.AbrirScriptAInsertarToolStripMenuItem.PerformClick(), ""))
                      ' All three path boxes stay empty.
                      Assert.Equal("", f.Caja_texto.Text & f.Caja_texto3.Text & f.Caja_texto6.Text)
                  End Sub)
    End Sub
End Class
