<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FF5e
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FF5e))
      Me.GroupBox1 = New System.Windows.Forms.GroupBox()
      Me.etiqueta5 = New System.Windows.Forms.TextBox()
      Me.Label2 = New System.Windows.Forms.Label()
      Me.etiqueta8 = New System.Windows.Forms.TextBox()
      Me.Label1 = New System.Windows.Forms.Label()
      Me.etiqueta7 = New System.Windows.Forms.TextBox()
      Me.Label4 = New System.Windows.Forms.Label()
      Me.etiqueta6 = New System.Windows.Forms.TextBox()
      Me.Label3 = New System.Windows.Forms.Label()
      Me.GroupBox3 = New System.Windows.Forms.GroupBox()
      Me.txtmodificado = New System.Windows.Forms.RichTextBox()
      Me.GroupBox2 = New System.Windows.Forms.GroupBox()
      Me.txtscript_ingles = New System.Windows.Forms.RichTextBox()
      Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
      Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.AbrirROMFF5HackeadaEnEspañolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.abrirtabla2 = New System.Windows.Forms.ToolStripMenuItem()
      Me.Abrir_script = New System.Windows.Forms.ToolStripMenuItem()
      Me.AbrirScriptEnInglésToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.AbrirScriptAInsertarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.HerramientasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.InsertarElScriptYCalcularPunterosRespectivamenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.LimpiarPantallaPuedeSerDeUtilidadXDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.BuscarPalabrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.Bloque1EspañolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.Bloque2EspañolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.Bloque3EspañolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.Miscelania1ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
      Me.Miscelania2ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
      Me.Miscelania3ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
      Me.GuardarCambiosEnElScriptTraducidoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.GuardarDUMPEOSDESCRIPTDesdeLaCajaDeInserciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.AcercaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.abrir1 = New System.Windows.Forms.OpenFileDialog()
      Me.abrir_rom_español = New System.Windows.Forms.OpenFileDialog()
      Me.abrir_tabla1 = New System.Windows.Forms.OpenFileDialog()
      Me.guardar = New System.Windows.Forms.SaveFileDialog()
      Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
      Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
      Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
      Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
      Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
      Me.GroupBox4 = New System.Windows.Forms.GroupBox()
      Me.txtmodificado1 = New System.Windows.Forms.RichTextBox()
      Me.Labelxd = New System.Windows.Forms.Label()
      Me.txtbuscar = New System.Windows.Forms.TextBox()
      Me.no = New System.Windows.Forms.Button()
      Me.foward = New System.Windows.Forms.Button()
      Me.Caja_texto6 = New System.Windows.Forms.TextBox()
      Me.Label10 = New System.Windows.Forms.Label()
      Me.txtbloque_actual = New System.Windows.Forms.TextBox()
      Me.back = New System.Windows.Forms.Button()
      Me.Label9 = New System.Windows.Forms.Label()
      Me.Caja_texto3 = New System.Windows.Forms.TextBox()
      Me.Label7 = New System.Windows.Forms.Label()
      Me.Caja_texto = New System.Windows.Forms.TextBox()
      Me.Label5 = New System.Windows.Forms.Label()
      Me.abrir2 = New System.Windows.Forms.OpenFileDialog()
      Me.abrir_guion = New System.Windows.Forms.OpenFileDialog()
      Me.GroupBox5 = New System.Windows.Forms.GroupBox()
      Me.Label6 = New System.Windows.Forms.Label()
      Me.TextBox1 = New System.Windows.Forms.TextBox()
      Me.GroupBox1.SuspendLayout()
      Me.GroupBox3.SuspendLayout()
      Me.GroupBox2.SuspendLayout()
      Me.MenuStrip1.SuspendLayout()
      Me.ToolStrip1.SuspendLayout()
      Me.GroupBox4.SuspendLayout()
      Me.GroupBox5.SuspendLayout()
      Me.SuspendLayout()
      '
      'GroupBox1
      '
      Me.GroupBox1.Controls.Add(Me.etiqueta5)
      Me.GroupBox1.Controls.Add(Me.Label2)
      Me.GroupBox1.Controls.Add(Me.etiqueta8)
      Me.GroupBox1.Controls.Add(Me.Label1)
      Me.GroupBox1.Location = New System.Drawing.Point(12, 52)
      Me.GroupBox1.Name = "GroupBox1"
      Me.GroupBox1.Size = New System.Drawing.Size(364, 181)
      Me.GroupBox1.TabIndex = 0
      Me.GroupBox1.TabStop = False
      '
      'etiqueta5
      '
      Me.etiqueta5.ForeColor = System.Drawing.Color.Blue
      Me.etiqueta5.Location = New System.Drawing.Point(287, 143)
      Me.etiqueta5.Name = "etiqueta5"
      Me.etiqueta5.Size = New System.Drawing.Size(59, 20)
      Me.etiqueta5.TabIndex = 5
      '
      'Label2
      '
      Me.Label2.AutoSize = True
      Me.Label2.Location = New System.Drawing.Point(227, 143)
      Me.Label2.Name = "Label2"
      Me.Label2.Size = New System.Drawing.Size(51, 13)
      Me.Label2.TabIndex = 4
      Me.Label2.Text = "Diálogos:"
      '
      'etiqueta8
      '
      Me.etiqueta8.ForeColor = System.Drawing.Color.Red
      Me.etiqueta8.Location = New System.Drawing.Point(120, 143)
      Me.etiqueta8.Name = "etiqueta8"
      Me.etiqueta8.Size = New System.Drawing.Size(59, 20)
      Me.etiqueta8.TabIndex = 3
      '
      'Label1
      '
      Me.Label1.AutoSize = True
      Me.Label1.Location = New System.Drawing.Point(10, 143)
      Me.Label1.Name = "Label1"
      Me.Label1.Size = New System.Drawing.Size(104, 13)
      Me.Label1.TabIndex = 2
      Me.Label1.Text = "Bytes Script Original:"
      '
      'etiqueta7
      '
      Me.etiqueta7.ForeColor = System.Drawing.Color.Blue
      Me.etiqueta7.Location = New System.Drawing.Point(287, 143)
      Me.etiqueta7.Name = "etiqueta7"
      Me.etiqueta7.Size = New System.Drawing.Size(59, 20)
      Me.etiqueta7.TabIndex = 9
      '
      'Label4
      '
      Me.Label4.AutoSize = True
      Me.Label4.Location = New System.Drawing.Point(203, 143)
      Me.Label4.Name = "Label4"
      Me.Label4.Size = New System.Drawing.Size(78, 13)
      Me.Label4.TabIndex = 8
      Me.Label4.Text = "Diálogo actual:"
      '
      'etiqueta6
      '
      Me.etiqueta6.ForeColor = System.Drawing.Color.Red
      Me.etiqueta6.Location = New System.Drawing.Point(137, 143)
      Me.etiqueta6.Name = "etiqueta6"
      Me.etiqueta6.Size = New System.Drawing.Size(59, 20)
      Me.etiqueta6.TabIndex = 7
      '
      'Label3
      '
      Me.Label3.AutoSize = True
      Me.Label3.Location = New System.Drawing.Point(10, 143)
      Me.Label3.Name = "Label3"
      Me.Label3.Size = New System.Drawing.Size(121, 13)
      Me.Label3.TabIndex = 6
      Me.Label3.Text = "Bytes Script Modificado:"
      '
      'GroupBox3
      '
      Me.GroupBox3.Controls.Add(Me.txtmodificado)
      Me.GroupBox3.Location = New System.Drawing.Point(6, 10)
      Me.GroupBox3.Name = "GroupBox3"
      Me.GroupBox3.Size = New System.Drawing.Size(351, 130)
      Me.GroupBox3.TabIndex = 1
      Me.GroupBox3.TabStop = False
      Me.GroupBox3.Text = "Script Traducido"
      '
      'txtmodificado
      '
      Me.txtmodificado.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.txtmodificado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.txtmodificado.ForeColor = System.Drawing.Color.White
      Me.txtmodificado.Location = New System.Drawing.Point(7, 20)
      Me.txtmodificado.Name = "txtmodificado"
      Me.txtmodificado.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
      Me.txtmodificado.Size = New System.Drawing.Size(339, 100)
      Me.txtmodificado.TabIndex = 0
      Me.txtmodificado.Text = ""
      '
      'GroupBox2
      '
      Me.GroupBox2.Controls.Add(Me.txtscript_ingles)
      Me.GroupBox2.Location = New System.Drawing.Point(12, 62)
      Me.GroupBox2.Name = "GroupBox2"
      Me.GroupBox2.Size = New System.Drawing.Size(352, 130)
      Me.GroupBox2.TabIndex = 0
      Me.GroupBox2.TabStop = False
      Me.GroupBox2.Text = "Script en Inglés"
      '
      'txtscript_ingles
      '
      Me.txtscript_ingles.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.txtscript_ingles.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.txtscript_ingles.ForeColor = System.Drawing.Color.White
      Me.txtscript_ingles.Location = New System.Drawing.Point(7, 20)
      Me.txtscript_ingles.Name = "txtscript_ingles"
      Me.txtscript_ingles.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
      Me.txtscript_ingles.Size = New System.Drawing.Size(339, 100)
      Me.txtscript_ingles.TabIndex = 0
      Me.txtscript_ingles.Text = ""
      '
      'MenuStrip1
      '
      Me.MenuStrip1.BackColor = System.Drawing.SystemColors.ButtonFace
      Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.HerramientasToolStripMenuItem, Me.AcercaToolStripMenuItem})
      Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
      Me.MenuStrip1.Name = "MenuStrip1"
      Me.MenuStrip1.Size = New System.Drawing.Size(756, 24)
      Me.MenuStrip1.TabIndex = 1
      Me.MenuStrip1.Text = "MenuStrip1"
      '
      'ArchivoToolStripMenuItem
      '
      Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AbrirROMFF5HackeadaEnEspañolToolStripMenuItem, Me.abrirtabla2, Me.Abrir_script, Me.AbrirScriptEnInglésToolStripMenuItem, Me.AbrirScriptAInsertarToolStripMenuItem, Me.SalirToolStripMenuItem})
      Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
      Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
      Me.ArchivoToolStripMenuItem.Text = "Archivo"
      '
      'AbrirROMFF5HackeadaEnEspañolToolStripMenuItem
      '
      Me.AbrirROMFF5HackeadaEnEspañolToolStripMenuItem.Name = "AbrirROMFF5HackeadaEnEspañolToolStripMenuItem"
      Me.AbrirROMFF5HackeadaEnEspañolToolStripMenuItem.Size = New System.Drawing.Size(271, 22)
      Me.AbrirROMFF5HackeadaEnEspañolToolStripMenuItem.Text = "Abrir ROM FF5(Hackeada en español)"
      '
      'abrirtabla2
      '
      Me.abrirtabla2.Name = "abrirtabla2"
      Me.abrirtabla2.Size = New System.Drawing.Size(271, 22)
      Me.abrirtabla2.Text = "Abrir Tabla"
      '
      'Abrir_script
      '
      Me.Abrir_script.Name = "Abrir_script"
      Me.Abrir_script.Size = New System.Drawing.Size(271, 22)
      Me.Abrir_script.Text = "Abrir Script a editar"
      '
      'AbrirScriptEnInglésToolStripMenuItem
      '
      Me.AbrirScriptEnInglésToolStripMenuItem.Name = "AbrirScriptEnInglésToolStripMenuItem"
      Me.AbrirScriptEnInglésToolStripMenuItem.Size = New System.Drawing.Size(271, 22)
      Me.AbrirScriptEnInglésToolStripMenuItem.Text = "Abrir Script en Inglés"
      '
      'AbrirScriptAInsertarToolStripMenuItem
      '
      Me.AbrirScriptAInsertarToolStripMenuItem.Name = "AbrirScriptAInsertarToolStripMenuItem"
      Me.AbrirScriptAInsertarToolStripMenuItem.Size = New System.Drawing.Size(271, 22)
      Me.AbrirScriptAInsertarToolStripMenuItem.Text = "Abrir Script a insertar"
      '
      'SalirToolStripMenuItem
      '
      Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
      Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(271, 22)
      Me.SalirToolStripMenuItem.Text = "Salir"
      '
      'HerramientasToolStripMenuItem
      '
      Me.HerramientasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InsertarElScriptYCalcularPunterosRespectivamenteToolStripMenuItem, Me.LimpiarPantallaPuedeSerDeUtilidadXDToolStripMenuItem, Me.BuscarPalabrasToolStripMenuItem, Me.DToolStripMenuItem, Me.GuardarCambiosEnElScriptTraducidoToolStripMenuItem, Me.GuardarDUMPEOSDESCRIPTDesdeLaCajaDeInserciónToolStripMenuItem})
      Me.HerramientasToolStripMenuItem.Name = "HerramientasToolStripMenuItem"
      Me.HerramientasToolStripMenuItem.Size = New System.Drawing.Size(90, 20)
      Me.HerramientasToolStripMenuItem.Text = "Herramientas"
      '
      'InsertarElScriptYCalcularPunterosRespectivamenteToolStripMenuItem
      '
      Me.InsertarElScriptYCalcularPunterosRespectivamenteToolStripMenuItem.Name = "InsertarElScriptYCalcularPunterosRespectivamenteToolStripMenuItem"
      Me.InsertarElScriptYCalcularPunterosRespectivamenteToolStripMenuItem.Size = New System.Drawing.Size(480, 22)
      Me.InsertarElScriptYCalcularPunterosRespectivamenteToolStripMenuItem.Text = "Insertar el script y calcular punteros respectivamente"
      '
      'LimpiarPantallaPuedeSerDeUtilidadXDToolStripMenuItem
      '
      Me.LimpiarPantallaPuedeSerDeUtilidadXDToolStripMenuItem.Name = "LimpiarPantallaPuedeSerDeUtilidadXDToolStripMenuItem"
      Me.LimpiarPantallaPuedeSerDeUtilidadXDToolStripMenuItem.Size = New System.Drawing.Size(480, 22)
      Me.LimpiarPantallaPuedeSerDeUtilidadXDToolStripMenuItem.Text = "Limpiar pantalla (Puede ser de utilidad xD)"
      '
      'BuscarPalabrasToolStripMenuItem
      '
      Me.BuscarPalabrasToolStripMenuItem.Name = "BuscarPalabrasToolStripMenuItem"
      Me.BuscarPalabrasToolStripMenuItem.Size = New System.Drawing.Size(480, 22)
      Me.BuscarPalabrasToolStripMenuItem.Text = "Buscar palabras"
      '
      'DToolStripMenuItem
      '
      Me.DToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Bloque1EspañolToolStripMenuItem, Me.Bloque2EspañolToolStripMenuItem, Me.Bloque3EspañolToolStripMenuItem, Me.Miscelania1ToolStripMenuItem1, Me.Miscelania2ToolStripMenuItem1, Me.Miscelania3ToolStripMenuItem1})
      Me.DToolStripMenuItem.Name = "DToolStripMenuItem"
      Me.DToolStripMenuItem.Size = New System.Drawing.Size(480, 22)
      Me.DToolStripMenuItem.Text = "Dumpear el texto traducido en las cajas (afectará al porcentaje de traducción)"
      '
      'Bloque1EspañolToolStripMenuItem
      '
      Me.Bloque1EspañolToolStripMenuItem.Name = "Bloque1EspañolToolStripMenuItem"
      Me.Bloque1EspañolToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
      Me.Bloque1EspañolToolStripMenuItem.Text = "Bloque 1"
      '
      'Bloque2EspañolToolStripMenuItem
      '
      Me.Bloque2EspañolToolStripMenuItem.Name = "Bloque2EspañolToolStripMenuItem"
      Me.Bloque2EspañolToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
      Me.Bloque2EspañolToolStripMenuItem.Text = "Bloque 2"
      '
      'Bloque3EspañolToolStripMenuItem
      '
      Me.Bloque3EspañolToolStripMenuItem.Name = "Bloque3EspañolToolStripMenuItem"
      Me.Bloque3EspañolToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
      Me.Bloque3EspañolToolStripMenuItem.Text = "Bloque 3"
      '
      'Miscelania1ToolStripMenuItem1
      '
      Me.Miscelania1ToolStripMenuItem1.Name = "Miscelania1ToolStripMenuItem1"
      Me.Miscelania1ToolStripMenuItem1.Size = New System.Drawing.Size(139, 22)
      Me.Miscelania1ToolStripMenuItem1.Text = "Miscelania 1"
      '
      'Miscelania2ToolStripMenuItem1
      '
      Me.Miscelania2ToolStripMenuItem1.Name = "Miscelania2ToolStripMenuItem1"
      Me.Miscelania2ToolStripMenuItem1.Size = New System.Drawing.Size(139, 22)
      Me.Miscelania2ToolStripMenuItem1.Text = "Miscelania 2"
      '
      'Miscelania3ToolStripMenuItem1
      '
      Me.Miscelania3ToolStripMenuItem1.Name = "Miscelania3ToolStripMenuItem1"
      Me.Miscelania3ToolStripMenuItem1.Size = New System.Drawing.Size(139, 22)
      Me.Miscelania3ToolStripMenuItem1.Text = "Miscelania 3"
      '
      'GuardarCambiosEnElScriptTraducidoToolStripMenuItem
      '
      Me.GuardarCambiosEnElScriptTraducidoToolStripMenuItem.Name = "GuardarCambiosEnElScriptTraducidoToolStripMenuItem"
      Me.GuardarCambiosEnElScriptTraducidoToolStripMenuItem.Size = New System.Drawing.Size(480, 22)
      Me.GuardarCambiosEnElScriptTraducidoToolStripMenuItem.Text = "Guardar Cambios en el script traducido"
      '
      'GuardarDUMPEOSDESCRIPTDesdeLaCajaDeInserciónToolStripMenuItem
      '
      Me.GuardarDUMPEOSDESCRIPTDesdeLaCajaDeInserciónToolStripMenuItem.Name = "GuardarDUMPEOSDESCRIPTDesdeLaCajaDeInserciónToolStripMenuItem"
      Me.GuardarDUMPEOSDESCRIPTDesdeLaCajaDeInserciónToolStripMenuItem.Size = New System.Drawing.Size(480, 22)
      Me.GuardarDUMPEOSDESCRIPTDesdeLaCajaDeInserciónToolStripMenuItem.Text = "Guardar DUMPEOS DE SCRIPT desde la Caja de inserción"
      '
      'AcercaToolStripMenuItem
      '
      Me.AcercaToolStripMenuItem.Name = "AcercaToolStripMenuItem"
      Me.AcercaToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
      Me.AcercaToolStripMenuItem.Text = "Acerca.."
      '
      'abrir1
      '
      Me.abrir1.Filter = "Todos (*.*)|"
      '
      'abrir_rom_español
      '
      Me.abrir_rom_español.Filter = "Todos (*.*)|"
      '
      'abrir_tabla1
      '
      Me.abrir_tabla1.Filter = "Tablas(*.tbl)|*.tbl"
      '
      'guardar
      '
      Me.guardar.Filter = "Final Fantasy V Files (*.FF5)|*.FF5"
      '
      'ToolStrip1
      '
      Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ButtonFace
      Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton4, Me.ToolStripButton5})
      Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
      Me.ToolStrip1.Name = "ToolStrip1"
      Me.ToolStrip1.Size = New System.Drawing.Size(756, 25)
      Me.ToolStrip1.TabIndex = 2
      Me.ToolStrip1.Text = "ToolStrip1"
      '
      'ToolStripButton1
      '
      Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
      Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
      Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
      Me.ToolStripButton1.Name = "ToolStripButton1"
      Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
      Me.ToolStripButton1.Text = "ToolStripButton1"
      Me.ToolStripButton1.ToolTipText = "Limpiar pantalla"
      '
      'ToolStripButton2
      '
      Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
      Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
      Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
      Me.ToolStripButton2.Name = "ToolStripButton2"
      Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
      Me.ToolStripButton2.Text = "ToolStripButton2"
      Me.ToolStripButton2.ToolTipText = "Copiar un bloque de texto completamente"
      '
      'ToolStripButton4
      '
      Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
      Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
      Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
      Me.ToolStripButton4.Name = "ToolStripButton4"
      Me.ToolStripButton4.Size = New System.Drawing.Size(23, 22)
      Me.ToolStripButton4.Text = "ToolStripButton4"
      Me.ToolStripButton4.ToolTipText = "Buscar una palabra"
      '
      'ToolStripButton5
      '
      Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
      Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
      Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
      Me.ToolStripButton5.Name = "ToolStripButton5"
      Me.ToolStripButton5.Size = New System.Drawing.Size(23, 22)
      Me.ToolStripButton5.Text = "ToolStripButton5"
      Me.ToolStripButton5.ToolTipText = "Insertar Script y calcular punteros respectivamente"
      '
      'GroupBox4
      '
      Me.GroupBox4.Controls.Add(Me.TextBox1)
      Me.GroupBox4.Controls.Add(Me.Label6)
      Me.GroupBox4.Controls.Add(Me.txtmodificado1)
      Me.GroupBox4.Controls.Add(Me.Labelxd)
      Me.GroupBox4.Controls.Add(Me.txtbuscar)
      Me.GroupBox4.Controls.Add(Me.no)
      Me.GroupBox4.Controls.Add(Me.foward)
      Me.GroupBox4.Controls.Add(Me.Caja_texto6)
      Me.GroupBox4.Controls.Add(Me.Label10)
      Me.GroupBox4.Controls.Add(Me.txtbloque_actual)
      Me.GroupBox4.Controls.Add(Me.back)
      Me.GroupBox4.Controls.Add(Me.Label9)
      Me.GroupBox4.Controls.Add(Me.Caja_texto3)
      Me.GroupBox4.Controls.Add(Me.Label7)
      Me.GroupBox4.Controls.Add(Me.Caja_texto)
      Me.GroupBox4.Controls.Add(Me.Label5)
      Me.GroupBox4.Location = New System.Drawing.Point(12, 239)
      Me.GroupBox4.Name = "GroupBox4"
      Me.GroupBox4.Size = New System.Drawing.Size(732, 236)
      Me.GroupBox4.TabIndex = 3
      Me.GroupBox4.TabStop = False
      Me.GroupBox4.Text = "Estado:"
      '
      'txtmodificado1
      '
      Me.txtmodificado1.BackColor = System.Drawing.Color.White
      Me.txtmodificado1.Location = New System.Drawing.Point(383, 142)
      Me.txtmodificado1.Name = "txtmodificado1"
      Me.txtmodificado1.ReadOnly = True
      Me.txtmodificado1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
      Me.txtmodificado1.Size = New System.Drawing.Size(339, 78)
      Me.txtmodificado1.TabIndex = 18
      Me.txtmodificado1.Text = ""
      '
      'Labelxd
      '
      Me.Labelxd.AutoSize = True
      Me.Labelxd.ForeColor = System.Drawing.Color.Red
      Me.Labelxd.Location = New System.Drawing.Point(10, 178)
      Me.Labelxd.Name = "Labelxd"
      Me.Labelxd.Size = New System.Drawing.Size(0, 13)
      Me.Labelxd.TabIndex = 17
      '
      'txtbuscar
      '
      Me.txtbuscar.Location = New System.Drawing.Point(567, 113)
      Me.txtbuscar.Name = "txtbuscar"
      Me.txtbuscar.Size = New System.Drawing.Size(153, 20)
      Me.txtbuscar.TabIndex = 16
      '
      'no
      '
      Me.no.Enabled = False
      Me.no.Location = New System.Drawing.Point(383, 113)
      Me.no.Name = "no"
      Me.no.Size = New System.Drawing.Size(154, 23)
      Me.no.TabIndex = 15
      Me.no.Text = "Buscar:"
      Me.no.UseVisualStyleBackColor = True
      '
      'foward
      '
      Me.foward.Enabled = False
      Me.foward.Location = New System.Drawing.Point(568, 84)
      Me.foward.Name = "foward"
      Me.foward.Size = New System.Drawing.Size(154, 23)
      Me.foward.TabIndex = 11
      Me.foward.Text = "Siguiente-->"
      Me.foward.UseVisualStyleBackColor = True
      '
      'Caja_texto6
      '
      Me.Caja_texto6.Location = New System.Drawing.Point(383, 37)
      Me.Caja_texto6.Multiline = True
      Me.Caja_texto6.Name = "Caja_texto6"
      Me.Caja_texto6.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
      Me.Caja_texto6.Size = New System.Drawing.Size(337, 28)
      Me.Caja_texto6.TabIndex = 14
      '
      'Label10
      '
      Me.Label10.AutoSize = True
      Me.Label10.Location = New System.Drawing.Point(373, 20)
      Me.Label10.Name = "Label10"
      Me.Label10.Size = New System.Drawing.Size(78, 13)
      Me.Label10.TabIndex = 13
      Me.Label10.Text = "Script a utilizar:"
      '
      'txtbloque_actual
      '
      Me.txtbloque_actual.Location = New System.Drawing.Point(306, 123)
      Me.txtbloque_actual.Name = "txtbloque_actual"
      Me.txtbloque_actual.Size = New System.Drawing.Size(40, 20)
      Me.txtbloque_actual.TabIndex = 9
      '
      'back
      '
      Me.back.Enabled = False
      Me.back.Location = New System.Drawing.Point(383, 84)
      Me.back.Name = "back"
      Me.back.Size = New System.Drawing.Size(154, 23)
      Me.back.TabIndex = 10
      Me.back.Text = "<--Anterior"
      Me.back.UseVisualStyleBackColor = True
      '
      'Label9
      '
      Me.Label9.AutoSize = True
      Me.Label9.Location = New System.Drawing.Point(7, 123)
      Me.Label9.Name = "Label9"
      Me.Label9.Size = New System.Drawing.Size(122, 13)
      Me.Label9.TabIndex = 8
      Me.Label9.Text = "Bloque de texto número:"
      '
      'Caja_texto3
      '
      Me.Caja_texto3.Location = New System.Drawing.Point(10, 84)
      Me.Caja_texto3.Multiline = True
      Me.Caja_texto3.Name = "Caja_texto3"
      Me.Caja_texto3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
      Me.Caja_texto3.Size = New System.Drawing.Size(342, 26)
      Me.Caja_texto3.TabIndex = 5
      '
      'Label7
      '
      Me.Label7.AutoSize = True
      Me.Label7.Location = New System.Drawing.Point(4, 68)
      Me.Label7.Name = "Label7"
      Me.Label7.Size = New System.Drawing.Size(37, 13)
      Me.Label7.TabIndex = 4
      Me.Label7.Text = "Tabla:"
      '
      'Caja_texto
      '
      Me.Caja_texto.Location = New System.Drawing.Point(10, 37)
      Me.Caja_texto.Multiline = True
      Me.Caja_texto.Name = "Caja_texto"
      Me.Caja_texto.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
      Me.Caja_texto.Size = New System.Drawing.Size(342, 28)
      Me.Caja_texto.TabIndex = 1
      '
      'Label5
      '
      Me.Label5.AutoSize = True
      Me.Label5.Location = New System.Drawing.Point(4, 20)
      Me.Label5.Name = "Label5"
      Me.Label5.Size = New System.Drawing.Size(125, 13)
      Me.Label5.TabIndex = 0
      Me.Label5.Text = "ROM de Final Fantasy V:"
      '
      'abrir2
      '
      Me.abrir2.Filter = "Final Fantasy V Files (*.FF5)|*.FF5"
      '
      'abrir_guion
      '
      Me.abrir_guion.Filter = "Final Fantasy V Files (*.FF5)|*.FF5"
      '
      'GroupBox5
      '
      Me.GroupBox5.Controls.Add(Me.GroupBox3)
      Me.GroupBox5.Controls.Add(Me.etiqueta7)
      Me.GroupBox5.Controls.Add(Me.Label3)
      Me.GroupBox5.Controls.Add(Me.Label4)
      Me.GroupBox5.Controls.Add(Me.etiqueta6)
      Me.GroupBox5.Location = New System.Drawing.Point(382, 52)
      Me.GroupBox5.Name = "GroupBox5"
      Me.GroupBox5.Size = New System.Drawing.Size(367, 181)
      Me.GroupBox5.TabIndex = 4
      Me.GroupBox5.TabStop = False
      '
      'Label6
      '
      Me.Label6.AutoSize = True
      Me.Label6.Location = New System.Drawing.Point(6, 150)
      Me.Label6.Name = "Label6"
      Me.Label6.Size = New System.Drawing.Size(168, 13)
      Me.Label6.TabIndex = 19
      Me.Label6.Text = "Número de Diálogos encontrados:"
      '
      'TextBox1
      '
      Me.TextBox1.Location = New System.Drawing.Point(306, 150)
      Me.TextBox1.Name = "TextBox1"
      Me.TextBox1.Size = New System.Drawing.Size(40, 20)
      Me.TextBox1.TabIndex = 20
      '
      'FF5e
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.ClientSize = New System.Drawing.Size(756, 484)
      Me.Controls.Add(Me.GroupBox5)
      Me.Controls.Add(Me.GroupBox2)
      Me.Controls.Add(Me.GroupBox4)
      Me.Controls.Add(Me.ToolStrip1)
      Me.Controls.Add(Me.GroupBox1)
      Me.Controls.Add(Me.MenuStrip1)
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
      Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
      Me.MainMenuStrip = Me.MenuStrip1
      Me.MaximizeBox = False
      Me.Name = "FF5e"
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
      Me.Text = "FF5 Editor-Insertor de scripts (Full-Version)"
      Me.TopMost = True
      Me.GroupBox1.ResumeLayout(False)
      Me.GroupBox1.PerformLayout()
      Me.GroupBox3.ResumeLayout(False)
      Me.GroupBox2.ResumeLayout(False)
      Me.MenuStrip1.ResumeLayout(False)
      Me.MenuStrip1.PerformLayout()
      Me.ToolStrip1.ResumeLayout(False)
      Me.ToolStrip1.PerformLayout()
      Me.GroupBox4.ResumeLayout(False)
      Me.GroupBox4.PerformLayout()
      Me.GroupBox5.ResumeLayout(False)
      Me.GroupBox5.PerformLayout()
      Me.ResumeLayout(False)
      Me.PerformLayout()

  End Sub
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
  Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents AbrirROMFF5HackeadaEnEspañolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents abrirtabla2 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents HerramientasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents InsertarElScriptYCalcularPunterosRespectivamenteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents LimpiarPantallaPuedeSerDeUtilidadXDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents AcercaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents Abrir_script As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents abrir1 As System.Windows.Forms.OpenFileDialog
  Friend WithEvents abrir_rom_español As System.Windows.Forms.OpenFileDialog
  Friend WithEvents abrir_tabla1 As System.Windows.Forms.OpenFileDialog
  Friend WithEvents guardar As System.Windows.Forms.SaveFileDialog
  Friend WithEvents BuscarPalabrasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents etiqueta8 As System.Windows.Forms.TextBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents etiqueta7 As System.Windows.Forms.TextBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents etiqueta6 As System.Windows.Forms.TextBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
  Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
  Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
  Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
  Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
  Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
  Friend WithEvents Caja_texto As System.Windows.Forms.TextBox
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents Caja_texto3 As System.Windows.Forms.TextBox
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents txtbloque_actual As System.Windows.Forms.TextBox
  Friend WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents txtscript_ingles As System.Windows.Forms.RichTextBox
  Friend WithEvents txtmodificado As System.Windows.Forms.RichTextBox
  Friend WithEvents abrir2 As System.Windows.Forms.OpenFileDialog
  Friend WithEvents DToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents Bloque1EspañolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents Bloque2EspañolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents Bloque3EspañolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents Miscelania1ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents Miscelania2ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents Miscelania3ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents GuardarCambiosEnElScriptTraducidoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents Caja_texto6 As System.Windows.Forms.TextBox
  Friend WithEvents Label10 As System.Windows.Forms.Label
  Friend WithEvents abrir_guion As System.Windows.Forms.OpenFileDialog
  Friend WithEvents AbrirScriptEnInglésToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents AbrirScriptAInsertarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents foward As System.Windows.Forms.Button
  Friend WithEvents back As System.Windows.Forms.Button
  Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
  Friend WithEvents txtbuscar As System.Windows.Forms.TextBox
  Friend WithEvents no As System.Windows.Forms.Button
  Friend WithEvents etiqueta5 As System.Windows.Forms.TextBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Labelxd As System.Windows.Forms.Label
  Friend WithEvents txtmodificado1 As System.Windows.Forms.RichTextBox
  Friend WithEvents GuardarDUMPEOSDESCRIPTDesdeLaCajaDeInserciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

End Class
