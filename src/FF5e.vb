''' <summary>
''' Edits a translated script dialogue by dialogue and dumps or inserts fixed text blocks in a ROM
''' image. Opening the English script splits it on the "&lt;END&gt;" marker into texto_dialogos and
''' copies each entry into texto_dialogos_modificados. Forward, back and jump-to move the 1-based
''' index dialogo and store the edit box into the array before moving. txtmodificado_TextChanged
''' keeps the current slot and the character counters in step with the box. The English script must
''' be opened first, because it sets numero_dialogos and sizes both arrays, which the translation
''' loader, navigation and saving rely on. The dump menus record a block number in txtbloque_actual,
''' and the insert handlers read it to choose a start address for inserting, followed by punteros.
''' </summary>
Public Class FF5e

    ''' <summary>
    ''' 1-based index of the dialogue on screen. It stays 0 until an English script is opened, and
    ''' txtmodificado_TextChanged treats 0 as "nothing loaded".
    ''' </summary>
    Dim dialogo As Integer
    ''' <summary>
    ''' Number of dialogues found in the English script's counting pass. It fixes the upper bound
    ''' numero_dialogos - 1 of both arrays and the loop counts of the translation loader and of
    ''' saving.
    ''' </summary>
    Dim numero_dialogos As Integer
    ''' <summary>
    ''' Character count of the English dialogue after line-break adjustment, shown in etiqueta8 and
    ''' compared with bytes_script_modificado.
    ''' </summary>
    Dim bytes_script As Integer
    Dim bytes_script_modificado As Integer
    ''' <summary>
    ''' Path of the last script opened. The English loader and the translation loader both overwrite
    ''' it.
    ''' </summary>
    Dim script_original As String
    Dim script_modificado As String
    ''' <summary>
    ''' Last line read while splitting a script. It carries over between loop passes as the first
    ''' line of the next dialogue, so navigation handlers blank it.
    ''' </summary>
    Dim linea_de_texto As String
    ''' <summary>
    ''' Original English dialogues, each including its closing "&lt;END&gt;" line. They are only
    ''' read after loading.
    ''' </summary>
    Dim texto_dialogos() As String
    ''' <summary>
    ''' Editable copies of the dialogues, one slot per English dialogue. Saving writes these slots
    ''' in order.
    ''' </summary>
    Dim texto_dialogos_modificados() As String
    ''' <summary>
    ''' End-of-dialogue marker. It is "&lt;END&gt;" for the English script and "&lt;END" for the
    ''' translation script, so any line containing "&lt;END" closes a translated dialogue.
    ''' </summary>
    Dim codigo As String

    Private Sub SalirToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' The first click with a ROM already set only clears the path and returns. Picking a new ROM
    ''' takes a second click.
    ''' </summary>
    Private Sub AbrirROMFF5HackeadaEnEspañolToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirROMFF5HackeadaEnEspañolToolStripMenuItem.Click
        If abrir_rom_español.FileName <> "" Then
            MsgBox("Hay una ROM cargada en memoria, ahora está siendo cerrada. Intente nuevamente")
            Caja_texto.Text = ""
            abrir_rom_español.FileName = ""
            Return
        End If
        ' The dialog result is not checked; whether a ROM counts as loaded depends only on
        ' FileName being non-empty.
        abrir_rom_español.ShowDialog()
        If abrir_rom_español.FileName = "" Then
            MsgBox("No hay una ROM de Final Fantasy V hackeada al español cargada en memoria")
        Else : Caja_texto.Text = abrir_rom_español.FileName
        End If
    End Sub

    Private Sub txtscript_ingles_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtscript_ingles.TextChanged
        ' The local declaration shadows the field, so this handler shows the raw length,
        ' line-break characters included, without touching the counter used for comparison.
        Dim bytes_script As Long
        bytes_script = Len(txtscript_ingles.Text)
        etiqueta8.Text = bytes_script

    End Sub

    Private Sub txtmodificado_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmodificado.TextChanged
        ' While the insert-script menu item has CheckOnClick set, or before an English script is
        ' open, edits are neither copied into the dialogue array nor counted.
        If AbrirScriptAInsertarToolStripMenuItem.CheckOnClick = True Or dialogo = 0 Then
        Else
            ' Any assignment to txtmodificado.Text runs this line, including the clears in the
            ' clear-screen handlers; the block handlers set CheckOnClick around theirs.
            texto_dialogos_modificados(dialogo - 1) = txtmodificado.Text
            Dim ipos As Integer
            ' Each counter starts from the raw length and loses one per line break, so a CRLF
            ' counts as one character. For "AB"+CRLF+"C"+CRLF, the length is 7, breaks are found
            ' at 3 and 6, and the result is 5.
            bytes_script = Len(txtscript_ingles.Text)
            bytes_script_modificado = Len(txtmodificado.Text)
            ipos = InStr(txtscript_ingles.Text, vbNewLine) + 2
            ' The loop body also runs once when no break is found, so at least one is always
            ' subtracted.
            Do While (ipos <> 0)
                ipos = InStr(ipos, txtscript_ingles.Text, vbNewLine)

                If (ipos <> 0) Then
                    ipos = ipos + 2
                End If
                bytes_script = bytes_script - 1
            Loop
            ipos = InStr(txtmodificado.Text, vbNewLine) + 2
            Do While (ipos <> 0)
                ipos = InStr(ipos, txtmodificado.Text, vbNewLine)

                If (ipos <> 0) Then
                    ipos = ipos + 2
                End If
                bytes_script_modificado = bytes_script_modificado - 1
            Loop
            etiqueta7.Text = "" & dialogo
            etiqueta5.Text = "" & numero_dialogos
            etiqueta8.Text = "" & bytes_script & " "
            etiqueta6.Text = "" & bytes_script_modificado & " "
            ' When the counts are equal, neither branch runs and the label keeps its previous
            ' message.
            If bytes_script_modificado > bytes_script Then
                Labelxd.Text = "Has sobrepasado el número de caracteres del guión original"
            End If
            If bytes_script_modificado < bytes_script Then
                Labelxd.Text = ""
            End If
        End If
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        txtscript_ingles.Text = ""
        ' With a script loaded, this clear also empties the current dialogue's slot in
        ' texto_dialogos_modificados, so a later save writes that dialogue blank.
        txtmodificado.Text = ""
        etiqueta7.Text = 0
        etiqueta8.Text = 0
        etiqueta6.Text = 0
    End Sub
    Private Sub LimpiarPantallaPuedeSerDeUtilidadXDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LimpiarPantallaPuedeSerDeUtilidadXDToolStripMenuItem.Click
        txtscript_ingles.Text = ""
        txtmodificado.Text = ""
        etiqueta7.Text = 0
        etiqueta8.Text = 0
        etiqueta6.Text = 0
    End Sub

    Private Sub Bloque1EspañolToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bloque1EspañolToolStripMenuItem.Click
        ' The block number is kept as text for the insert handlers, which compare it to 1, 2 or 3
        ' to pick the start address.
        txtbloque_actual.Text = 1
        ' Setting CheckOnClick around the clear makes TextChanged skip storing the empty box,
        ' which keeps the current dialogue's translation intact.
        AbrirScriptAInsertarToolStripMenuItem.CheckOnClick = True
        txtmodificado.Text = ""
        AbrirScriptAInsertarToolStripMenuItem.CheckOnClick = False
        etiqueta7.Text = 0
        ' The wait message comes before the ROM and table checks, so it appears only when a ROM
        ' path is present.
        If (Caja_texto.Text <> "") Then
            MsgBox("Comienza el dumpeo del bloque 1. Por favor, espere...")
        End If
        If Caja_texto.Text = "" Then
            MsgBox("¡¡¡Por favor, necesita tener una ROM en memoria!!!")
            Return
        End If
        If abrir_tabla1.FileName = "" Then
            MsgBox("¡¡Error, necesita tener una TABLA cargada en memoria!!")
            Return
        End If
        Dim cabeza As Long
        Dim cola As Long
        cabeza = 2163200
        cola = 2227736
        If cabeza > cola Then
            MsgBox("La dirección inicial no puede ser mayor que la final =)")
            Return
        End If
        ' Visualizar gets the start offset, the ROM path and the length cola - cabeza, here
        ' 2227736 - 2163200 = 64536. Its result replaces the insertion box text.
        txtmodificado1.Text = Visualizar(cabeza, Caja_texto.Text, cola - cabeza)
        MsgBox("¡¡Has Dumpeado el primer bloque de texto en la Caja!!")

    End Sub

    Private Sub Bloque2EspañolToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bloque2EspañolToolStripMenuItem.Click
        txtbloque_actual.Text = 2
        AbrirScriptAInsertarToolStripMenuItem.CheckOnClick = True
        txtmodificado.Text = ""
        AbrirScriptAInsertarToolStripMenuItem.CheckOnClick = False
        etiqueta7.Text = 0
        If (Caja_texto.Text <> "") Then
            MsgBox("Comienza el dumpeo del bloque 2. Por favor, espere...")
        End If
        If Caja_texto.Text = "" Then
            MsgBox("¡¡¡Por favor, necesita tener una ROM en memoria!!!")
            Return
        End If
        If abrir_tabla1.FileName = "" Then
            MsgBox("¡¡Error, necesita tener una TABLA cargada en memoria!!")
            Return
        End If
        Dim cabeza As Long
        Dim cola As Long
        cabeza = 2228736
        cola = 2293245
        If cabeza > cola Then
            MsgBox("La dirección inicial no puede ser mayor que la final =)")
            Return
        End If
        ' Length passed is 2293245 - 2228736 = 64509.
        txtmodificado1.Text = Visualizar(cabeza, Caja_texto.Text, cola - cabeza)
        MsgBox("¡¡Has Dumpeado el segundo bloque de texto en la Caja!!")
    End Sub

    Private Sub Bloque3EspañolToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bloque3EspañolToolStripMenuItem.Click
        txtbloque_actual.Text = 3
        AbrirScriptAInsertarToolStripMenuItem.CheckOnClick = True
        txtmodificado.Text = ""
        AbrirScriptAInsertarToolStripMenuItem.CheckOnClick = False
        etiqueta7.Text = 0
        If (Caja_texto.Text <> "") Then
            MsgBox("Comienza el dumpeo del bloque 3. Por favor, espere...")
        End If
        If Caja_texto.Text = "" Then
            MsgBox("¡¡¡Por favor, necesita tener una ROM en memoria!!!")
            Return
        End If
        If abrir_tabla1.FileName = "" Then
            MsgBox("¡¡Error, necesita tener una TABLA cargada en memoria!!")
            Return
        End If
        Dim cabeza As Long
        Dim cola As Long
        cabeza = 2294272
        cola = 2323639
        If cabeza > cola Then
            MsgBox("La dirección inicial no puede ser mayor que la final =)")
            Return
        End If
        ' Length passed is 2323639 - 2294272 = 29367.
        txtmodificado1.Text = Visualizar(cabeza, Caja_texto.Text, cola - cabeza)
        MsgBox("¡¡Has Dumpeado el tercer bloque de texto en la Caja!!")
    End Sub

    Private Sub Miscelania1ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Miscelania1ToolStripMenuItem1.Click
        ' Blocks 4 to 6 can be dumped, but the insert handlers only have addresses for blocks 1 to
        ' 3.
        txtbloque_actual.Text = 4
        AbrirScriptAInsertarToolStripMenuItem.CheckOnClick = True
        txtmodificado.Text = ""
        AbrirScriptAInsertarToolStripMenuItem.CheckOnClick = False
        etiqueta7.Text = 0
        If (Caja_texto.Text <> "") Then
            MsgBox("Comienza el dumpeo del bloque 4. Por favor, espere...")
        End If
        If Caja_texto.Text = "" Then
            MsgBox("¡¡¡Por favor, necesita tener una ROM en memoria!!!")
            Return
        End If
        If abrir_tabla1.FileName = "" Then
            MsgBox("¡¡Error, necesita tener una TABLA cargada en memoria!!")
            Return
        End If
        Dim cabeza As Long
        Dim cola As Long
        cabeza = 2556416
        cola = 2556547
        If cabeza > cola Then
            MsgBox("La dirección inicial no puede ser mayor que la final =)")
            Return
        End If
        ' Length passed is 2556547 - 2556416 = 131.
        txtmodificado1.Text = Visualizar(cabeza, Caja_texto.Text, cola - cabeza)
        MsgBox("¡¡Has Dumpeado el bloque miscelania de texto en la Caja!!")

    End Sub

    Private Sub Miscelania2ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Miscelania2ToolStripMenuItem1.Click
        txtbloque_actual.Text = 5
        AbrirScriptAInsertarToolStripMenuItem.CheckOnClick = True
        txtmodificado.Text = ""
        AbrirScriptAInsertarToolStripMenuItem.CheckOnClick = False
        etiqueta7.Text = 0
        If (Caja_texto.Text <> "") Then
            MsgBox("Comienza el dumpeo del bloque 5. Por favor, espere...")
        End If
        If Caja_texto.Text = "" Then
            MsgBox("¡¡¡Por favor, necesita tener una ROM en memoria!!!")
            Return
        End If
        If abrir_tabla1.FileName = "" Then
            MsgBox("¡¡Error, necesita tener una TABLA cargada en memoria!!")
            Return
        End If
        Dim cabeza As Long
        Dim cola As Long
        cabeza = 2556645
        cola = 2558421
        If cabeza > cola Then
            MsgBox("La dirección inicial no puede ser mayor que la final =)")
            Return
        End If
        ' Length passed is 2558421 - 2556645 = 1776.
        txtmodificado1.Text = Visualizar(cabeza, Caja_texto.Text, cola - cabeza)
        MsgBox("¡¡Has Dumpeado el bloque miscelania2 de texto en la Caja!!")

    End Sub

    Private Sub Miscelania3ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Miscelania3ToolStripMenuItem1.Click
        txtbloque_actual.Text = 6
        AbrirScriptAInsertarToolStripMenuItem.CheckOnClick = True
        txtmodificado.Text = ""
        AbrirScriptAInsertarToolStripMenuItem.CheckOnClick = False
        etiqueta7.Text = 0
        If (Caja_texto.Text <> "") Then
            MsgBox("Comienza el dumpeo del bloque 6. Por favor, espere...")
        End If
        If Caja_texto.Text = "" Then
            MsgBox("¡¡¡Por favor, necesita tener una ROM en memoria!!!")
            Return
        End If
        If abrir_tabla1.FileName = "" Then
            MsgBox("¡¡Error, necesita tener una TABLA cargada en memoria!!")
            Return
        End If
        Dim cabeza As Long
        Dim cola As Long
        cabeza = 2558720
        cola = 2560271
        If cabeza > cola Then
            MsgBox("La dirección inicial no puede ser mayor que la final =)")
            Return
        End If
        ' Length passed is 2560271 - 2558720 = 1551.
        txtmodificado1.Text = Visualizar(cabeza, Caja_texto.Text, cola - cabeza)
        MsgBox("¡¡Has Dumpeado el bloque miscelania3 de texto en la Caja!!")

    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        txtmodificado.Focus()
        ' Through TextChanged, this copy also overwrites the current translated slot with the
        ' English text and refreshes the counters.
        txtmodificado.Text = txtscript_ingles.Text
    End Sub
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim search As String
        Dim pos As Integer
        Dim start As Integer = 1
        txtmodificado.Focus()
        search = "<END>"
        InStr(start, txtmodificado.Text, search)
        txtmodificado.SelectionStart = pos
        txtmodificado.SelectionLength = search
    End Sub

    Private Sub Abrir_script_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Abrir_script.Click

        codigo = "<END"
        ' The translation is split using numero_dialogos from the English script, so that script
        ' must be opened first.
        If abrir1.FileName = "" Then
            MsgBox("Por favor, abra el script original antes de abrir el script a traducir")
            Return
        End If
        If abrir2.ShowDialog() <> DialogResult.OK Then Return
        If Err.Number = 75 Then
            Return
        End If
        ' The translation path replaces the English path in script_original.
        script_original = abrir2.FileName
        Dim i As Integer
        Dim texto_leido As String
        If (script_original <> "") Then
            FileOpen(1, script_original, OpenMode.Input)
            If (script_original = "") Then
                MsgBox("Error, no se pudo encontrar el archivo")
                Return
            End If

            linea_de_texto = ""
            ' Each dialogue starts with the line carried over from the previous pass, prefixed by
            ' a line break. Lines are then appended until one contains the marker or the file
            ' ends.
            For i = 0 To numero_dialogos - 1
                linea_de_texto = vbNewLine & linea_de_texto
                texto_leido = linea_de_texto & vbNewLine
                Do Until (InStr(linea_de_texto, codigo) <> 0) Or EOF(1)
                    linea_de_texto = LineInput(1)
                    texto_leido = texto_leido & linea_de_texto & vbNewLine
                Loop
                ' After the marker line, one line is read and dropped, and the next becomes the
                ' carried line that opens the following dialogue.
                If EOF(1) = False Then
                    linea_de_texto = LineInput(1)
                End If
                If EOF(1) = False Then
                    linea_de_texto = LineInput(1)
                End If
                ' The first pass begins with two line breaks around an empty carried line; cutting
                ' the first two characters leaves one, so every dialogue starts with a single
                ' CRLF.
                If (i = 0) Then
                    texto_leido = Mid(texto_leido, 3)
                End If
                ' The last dialogue gets one extra trailing line break.
                If (i = numero_dialogos - 1) Then
                    texto_leido = texto_leido & vbNewLine
                End If
                texto_dialogos_modificados(i) = texto_leido 'SIMULARAMENTE DICTAMINA EL FINAL DE TEXTO QUE NO SE REPITE DESPUÉS
            Next
            ' The slot of the dialogue already on screen is shown, not the first. The assignment
            ' fires TextChanged, which stores it back and recounts.
            txtmodificado.Text = texto_dialogos_modificados(dialogo - 1)
            FileClose(1)
            ' These counters hold the values computed by the TextChanged just triggered.
            etiqueta8.Text = "" & bytes_script & " "
            etiqueta6.Text = "" & bytes_script_modificado & " "
        End If
    End Sub

    Private Sub GuardarCambiosEnElScriptTraducidoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarCambiosEnElScriptTraducidoToolStripMenuItem.Click
        Dim i As Integer

        If guardar.ShowDialog() <> DialogResult.OK Then Return
        If guardar.FileName = "" Then
            Return
        End If
        script_modificado = guardar.FileName
        If script_modificado <> "" Then
            ' Print adds no line break of its own. Because each slot begins with CRLF, writing the
            ' slots back to back restores the line layout.
            FileOpen(1, script_modificado, OpenMode.Output)
            For i = 0 To numero_dialogos - 1
                Print(1, texto_dialogos_modificados(i))
            Next
        End If
        MsgBox("¡¡Se ha guardado el script!!")
        FileClose(1)

    End Sub

    Private Sub BuscarPalabrasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarPalabrasToolStripMenuItem.Click
        search.Visible = True
    End Sub
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        search.Visible = True
    End Sub

    Private Sub InsertarElScriptYCalcularPunterosRespectivamenteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarElScriptYCalcularPunterosRespectivamenteToolStripMenuItem.Click
        ' The block number is set only by the dump menus, so one of them must run before
        ' inserting.
        If txtbloque_actual.Text = "" Then
            MsgBox("Por favor escoja en qué bloque va a insertar éste script")
            Return
        End If
        If Caja_texto.Text <> "" Then
            MsgBox("Comienza la inserci{on del bloque de texto. Por favor, espere...")
        End If
        If Caja_texto.Text = "" Then
            MsgBox("¡¡¡Por favor, necesita tener una ROM en memoria!!!")
            Return
        End If
        If abrir_tabla1.FileName = "" Then
            MsgBox("¡¡Error, necesita tener una TABLA cargada en memoria!!")
            Return
        End If
        Dim cabeza As Long
        Dim cola As Long
        ' The text is compared to the number through late-bound conversion. Only 1, 2 and 3 select
        ' an insertion; any other block number inserts nothing, yet still clears the ROM path
        ' below.
        If txtbloque_actual.Text = 1 Then
            cabeza = 2163200
            cola = 2227734
            If cabeza > cola Then
                MsgBox("La dirección inicial no puede ser mayor que la final =)")
                Return
            End If
            ' inserting receives the block's start address, the script path that
            ' AbrirScriptAInsertar put in Caja_texto6, and the ROM path. cola is used only for the
            ' range check. punteros runs right after and takes no arguments.
            Call inserting(cabeza, Caja_texto6.Text, Caja_texto.Text)
            Call punteros()
        End If
        If txtbloque_actual.Text = 2 Then
            cabeza = 2228736
            cola = 2293245
            If cabeza > cola Then
                MsgBox("La dirección inicial no puede ser mayor que la final =)")
                Return
            End If
            Call inserting(cabeza, Caja_texto6.Text, Caja_texto.Text)
            Call punteros()
        End If
        If txtbloque_actual.Text = 3 Then
            cabeza = 2294272
            cola = 2322873
            If cabeza > cola Then
                MsgBox("La dirección inicial no puede ser mayor que la final =)")
                Return
            End If
            Call inserting(cabeza, Caja_texto6.Text, Caja_texto.Text)
            Call punteros()
        End If
        If txtbloque_actual.Text = 3 Then
            cabeza = 2294272
            cola = 2323639

        End If
        'data sistem insertor
        Caja_texto.Text = ""
        ' Clearing both the box and the dialog's FileName means the ROM must be reopened before
        ' another dump or insertion.
        abrir_rom_español.FileName = ""
   
    End Sub

    ''' <summary>
    ''' Same insertion as the menu item, except that it keeps the ROM path afterwards.
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        If txtbloque_actual.Text = "" Then
            MsgBox("Por favor escoja en qué bloque va a insertar éste script")
            Return
        End If
        If Caja_texto.Text <> "" Then
            MsgBox("Comienza la inserción del bloque 1. Por favor, espere...")
        End If
        If Caja_texto.Text = "" Then
            MsgBox("¡¡¡Por favor, necesita tener una ROM en memoria!!!")
            Return
        End If
        If abrir_tabla1.FileName = "" Then
            MsgBox("¡¡Error, necesita tener una TABLA cargada en memoria!!")
            Return
        End If
        Dim cabeza As Long
        Dim cola As Long
        ' Blocks are selected by the same numbers and start addresses as the menu version.
        If txtbloque_actual.Text = 1 Then
            cabeza = 2163200
            cola = 2227734
            If cabeza > cola Then
                MsgBox("La dirección inicial no puede ser mayor que la final =)")
                Return
            End If
            Call inserting(cabeza, Caja_texto6.Text, Caja_texto.Text)
            Call punteros()
        End If
        If txtbloque_actual.Text = 2 Then
            cabeza = 2228736
            cola = 2293245
            Call inserting(cabeza, Caja_texto6.Text, Caja_texto.Text)
            Call punteros()
        End If
        If txtbloque_actual.Text = 3 Then
            cabeza = 2294272
            cola = 2322873
            Call inserting(cabeza, Caja_texto6.Text, Caja_texto.Text)
            Call punteros()
        End If
    End Sub

    Private Sub abrirtabla2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles abrirtabla2.Click
        ' Like the ROM opener, a click with a table already loaded only unloads it.
        If (Caja_texto3.Text <> "") Then
            MsgBox("Ya hay una Tabla cargada, se ha cerrado. Vuelva a intentarlo")
            Caja_texto3.Text = ""
            abrir_tabla1.FileName = ""
            Return
        End If
        abrir_tabla1.ShowDialog()
        Caja_texto3.Text = abrir_tabla1.FileName
        If Caja_texto3.Text = "" Then
            MsgBox("Por favor, necesitas cargar una Tabla en memoria")
        End If
        ' loadtabla runs after the dialog whether or not a file was chosen, but not after the
        ' unloading branch.
        Call loadtabla()
    End Sub

    Private Sub Abrirtabla1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (Caja_texto3.Text <> "") Then
            MsgBox("Ya hay una Tabla cargada, se ha cerrado. Vuelve a intentarlo")
            Caja_texto3.Text = ""
            abrir_tabla1.FileName = ""
            Return
        End If
        abrir_tabla1.ShowDialog()
        Caja_texto3.Text = abrir_tabla1.FileName
        If Caja_texto3.Text = "" Then
            MsgBox("Por favor, necesitas cargar una tabla en memoria")
        End If
    Call loadtabla()
    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub AbrirScriptEnInglésToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirScriptEnInglésToolStripMenuItem.Click
        codigo = "<END>"
        If abrir1.ShowDialog() <> DialogResult.OK Then Return
        If Err.Number = 75 Then
            Return
        End If
        Dim i As Integer
        script_original = abrir1.FileName
        If (script_original <> "") Then
            ' The file is read twice. The first pass only counts dialogues, so both arrays can be
            ' sized before the second pass fills them.
            FileOpen(1, script_original, OpenMode.Input)
            If (script_original = "") Then
                MsgBox("Error, no se pudo encontrar el archivo")
                Return
            End If
            foward.Enabled = True
            no.Enabled = True
            ' Navigation restarts at the first dialogue; back stays disabled until forward is
            ' used.
            dialogo = 1
            numero_dialogos = 0
            back.Enabled = False
            linea_de_texto = ""
            Do While (EOF(1) = False)
                ' A line containing the marker counts one dialogue. Then blank lines and lines
                ' starting with the marker are skipped, so repeated markers or gaps do not add
                ' extra dialogues.
                If (InStr(linea_de_texto, codigo) <> 0) Then
                    numero_dialogos = numero_dialogos + 1
                    linea_de_texto = LineInput(1)
                    Do Until (linea_de_texto <> "") And (Microsoft.VisualBasic.Left(linea_de_texto, 5) <> codigo) Or (EOF(1))
                        linea_de_texto = LineInput(1)
                    Loop
                End If
                If EOF(1) = False Then
                    ' A line ending in the marker is kept for the next loop test, so its dialogue
                    ' is counted. It is advanced only when it is nothing but the marker, up to 5
                    ' characters, because that line already counted on the previous test.
                    If (Microsoft.VisualBasic.Right(linea_de_texto, 5) = codigo) And (linea_de_texto <> "") Then
                        If Len(linea_de_texto) <= 5 Then
                            linea_de_texto = LineInput(1)
                        End If
                    Else
                        linea_de_texto = LineInput(1)
                    End If
                End If
            Loop
            FileClose(1)
            FileOpen(2, script_original, OpenMode.Input)
            linea_de_texto = ""
            ' Both arrays get numero_dialogos entries, indexed 0 to numero_dialogos - 1, while
            ' dialogo runs 1 to numero_dialogos.
            ReDim texto_dialogos(numero_dialogos - 1)
            ReDim texto_dialogos_modificados(numero_dialogos - 1)
            For i = 0 To numero_dialogos - 1
                linea_de_texto = vbNewLine & linea_de_texto
                texto_dialogos(i) = linea_de_texto & vbNewLine
                Do Until (InStr(linea_de_texto, codigo) <> 0) Or EOF(2)
                    linea_de_texto = LineInput(2)
                    texto_dialogos(i) = texto_dialogos(i) & linea_de_texto & vbNewLine
                Loop
                ' Unlike the translation loader, the line after the marker is read without an
                ' end-of-file check. The line after it becomes the carried start of the next
                ' dialogue.
                linea_de_texto = LineInput(2)
                If EOF(2) = False Then
                    linea_de_texto = LineInput(2)
                End If
                If (i = 0) Then
                    ' Cutting the first two characters leaves each dialogue starting with one
                    ' CRLF, matching the translation loader.
                    texto_dialogos(i) = Mid(texto_dialogos(i), 3)
                End If
                ' Both arrays start out identical, so dialogues never edited are saved as the
                ' English text.
                texto_dialogos_modificados(i) = texto_dialogos(i) 'SIMULARAMENTE DICTAMINA EL FINAL DE TEXTO QUE NO SE REPITE DESPUÉS
            Next
            etiqueta7.Text = "" & dialogo
            etiqueta5.Text = "" & numero_dialogos
            ' With a single dialogue, forward is disabled at once, since dialogo already equals
            ' the count.
            If dialogo = numero_dialogos Then foward.Enabled = False
            ' dialogo is set to 1 before these assignments, so the TextChanged handlers store into
            ' slot 0 and fill every counter.
            txtscript_ingles.Text = texto_dialogos(0)

            txtmodificado.Text = texto_dialogos_modificados(0)
            FileClose(2)
        End If
    End Sub

    Private Sub AbrirScriptAInsertarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirScriptAInsertarToolStripMenuItem.Click
        Dim stexto As String
        Dim linea As String
        abrir_guion.ShowDialog()
        If abrir_guion.FileName = "" Then
            MsgBox("No hay una script de Final Fantasy V cargado en memoria")
            Return
        End If
        ' This path is the script that the insert handlers pass to inserting.
        Caja_texto6.Text = abrir_guion.FileName
        FileOpen(1, Caja_texto6.Text, OpenMode.Input)
        ' The inner loop reads to end of file, so the outer loop body runs once, joining all lines
        ' with a CRLF after each.
        Do Until EOF(1)
            linea = LineInput(1)
            stexto = linea & vbNewLine
            Do Until EOF(1)
                linea = LineInput(1)
                stexto = stexto & linea & vbNewLine
            Loop
            txtmodificado1.Text = stexto
        Loop
        FileClose(1)
    End Sub

    Private Sub foward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles foward.Click

        Labelxd.Text = ""
        ' The box is saved into the slot being left before dialogo changes; otherwise loading the
        ' next dialogue would lose the edit.
        texto_dialogos_modificados(dialogo - 1) = txtmodificado.Text
        linea_de_texto = ""
        dialogo = dialogo + 1
        ' Disabling forward at the last dialogue keeps dialogo - 1 inside the arrays. With 3
        ' dialogues, moving from 2 to 3 disables it.
        If dialogo = numero_dialogos Then
            foward.Enabled = False
        End If
        back.Enabled = True
        txtscript_ingles.Text = texto_dialogos(dialogo - 1)
        ' This assignment fires TextChanged, which writes the same text back to the new slot and
        ' recomputes the counters.
        txtmodificado.Text = texto_dialogos_modificados(dialogo - 1)
    End Sub

    Private Sub back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles back.Click

        Labelxd.Text = ""
        texto_dialogos_modificados(dialogo - 1) = txtmodificado.Text
        linea_de_texto = ""
        dialogo = dialogo - 1
        ' Reaching the first dialogue disables back, so dialogo never drops below 1.
        If dialogo = 1 Then
            back.Enabled = False
        End If
        foward.Enabled = True
        txtscript_ingles.Text = texto_dialogos(dialogo - 1)
        txtmodificado.Text = texto_dialogos_modificados(dialogo - 1) 'GUARDA CADA INSTANTE  MODIFICADO
    End Sub

Private Sub no_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles no.Click

    Labelxd.Text = ""
    Dim diatemp As Integer
        Dim textodialogos As String = txtbuscar.Text
        ' The text is compared to an Integer through late-bound conversion, once it is known to be
        ' a number.
        If Not IsNumeric(textodialogos) OrElse textodialogos > numero_dialogos OrElse textodialogos < 1 Then
            MsgBox("¡¡Has sobrepasado el máximo de diálogos existentes!!")
            Return
        End If
        texto_dialogos_modificados(dialogo - 1) = txtmodificado.Text
        linea_de_texto = ""
        ' diatemp is a fresh local each call and starts at 0, so whenever dialogo is not 0 it is
        ' reset to 1. The jump then lands on the typed number: from dialogue 5, typing 2 gives 1 +
        ' 2 - 1 = 2.
        If diatemp <> dialogo Then
            dialogo = 1
        End If
        dialogo = dialogo + CDbl(textodialogos) - 1
        diatemp = dialogo
        ' Forward and back are re-enabled or disabled from the new position, since a jump can land
        ' anywhere.
        If dialogo = numero_dialogos Then
            foward.Enabled = False
        Else
            foward.Enabled = True
        End If
        back.Enabled = True
        If dialogo = 1 Then
            back.Enabled = False
        End If
        txtscript_ingles.Text = texto_dialogos(dialogo - 1)
        txtmodificado.Text = texto_dialogos_modificados(dialogo - 1)
End Sub

    Private Sub AcercaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcercaToolStripMenuItem.Click
        MsgBox("Programado por: Traductor Ejemplo" & vbCrLf & "Grupo de Traducción Ejemplo" & vbCrLf & vbCrLf & "Website:http//traducciones.example" & vbCrLf & ":)", MsgBoxStyle.Information, "Final Fantasy V editor")
    End Sub

    Private Sub GuardarDUMPEOSDESCRIPTDesdeLaCajaDeInserciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarDUMPEOSDESCRIPTDesdeLaCajaDeInserciónToolStripMenuItem.Click
        ' Only the insertion box text is written. The dialogue arrays are not touched.
        If guardar.ShowDialog() <> DialogResult.OK Then Return
        ' A failure while writing jumps to L0, which closes the file and shows the error.
        On Error GoTo L0
        If guardar.FileName <> "" Then
            FileOpen(1, guardar.FileName, OpenMode.Output)
            Print(1, txtmodificado1.Text)
            FileClose(1)
            MsgBox("¡Has guardado tu Script en formato .FF5")
        End If
' Both the normal path and the error path reach this label, so the file is closed once more either
' way.
L0:
        FileClose(1)
        ' Err.Number 0 means no error was raised, so the method ends without a message.
        If Err.Number = 0 Then Exit Sub
        MsgBox(Err.Description)
    End Sub

    Private Sub SalirToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

End Class
