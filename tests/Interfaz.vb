<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms on one thread of their own and answers their dialogs as a user does:
''' a file dialog gets a name typed into its name box and its Open or Save button, a message box
''' its OK. Also makes the tests' files in a temp folder.
''' </summary>
Module Interfaz
    Private ReadOnly cola As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private hilo As Thread
    Public ReadOnly carpeta As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "ff5e-" & Guid.NewGuid().ToString("N"))).FullName

    ''' <summary>
    ''' Runs accion on the forms' thread and waits for it; what it throws is thrown here.
    ''' </summary>
    Sub EnFormulario(ByVal accion As Action)
        If hilo Is Nothing Then
            hilo = New Thread(Sub()
                                  For Each paso In cola.GetConsumingEnumerable()
                                      paso()
                                  Next
                              End Sub)
            hilo.SetApartmentState(ApartmentState.STA)
            hilo.IsBackground = True
            hilo.Start()
        End If
        Dim fallo As Exception = Nothing
        Dim hecho As New ManualResetEventSlim
        cola.Add(Sub()
                     Try
                         accion()
                     Catch ex As Exception
                         fallo = ex
                     End Try
                     hecho.Set()
                 End Sub)
        If Not hecho.Wait(60000) Then Throw New TimeoutException()
        If fallo IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(fallo).Throw()
    End Sub

    ''' <summary>
    ''' Does accion while a timer answers each dialog that it opens: a file dialog gets the next of
    ''' rutas ("" or none cancels it), a message box its OK. Gives back the messages' texts.
    ''' </summary>
    Function Pulsar(ByVal accion As Action, ByVal ParamArray rutas() As String) As List(Of String)
        Dim mensajes As New List(Of String)
        Dim pendientes As New Queue(Of String)(rutas)
        Dim vistos As New List(Of Form)
        Dim reloj As New System.Windows.Forms.Timer With {.Interval = 20}
        AddHandler reloj.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                       If vistos.Contains(f) Or TypeOf f Is FF5e Or TypeOf f Is search Or Not f.Visible Then Continue For
                                       vistos.Add(f)
                                       Dim nombre = Hijos(f).OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                       If nombre Is Nothing Then
                                           mensajes.Add(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                                       Else
                                           nombre.Text = If(pendientes.Count > 0, pendientes.Dequeue(), "")
                                       End If
                                       Dim boton = If(nombre IsNot Nothing AndAlso nombre.Text = "", f.CancelButton, f.AcceptButton)
                                       boton.PerformClick()
                                   Next
                               End Sub
        reloj.Start()
        Try
            accion()
        Finally
            reloj.Dispose()
        End Try
        Return mensajes
    End Function

    Private Function Hijos(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(h) {h}.Concat(Hijos(h)))
    End Function

    ''' <summary>
    ''' Runs accion on a new main window, on the forms' thread.
    ''' </summary>
    Sub EnVentana(ByVal accion As Action(Of FF5e))
        EnFormulario(Sub() accion(Nuevo()))
    End Sub

    ''' <summary>
    ''' Shows a new main window in the default instance that the program and its modules use.
    ''' </summary>
    Function Nuevo() As FF5e
        My.Forms.FF5e.Dispose()
        My.Forms.FF5e.Show()
        Return My.Forms.FF5e
    End Function

    ''' <summary>
    ''' Opens the ROM and the table through their menu items.
    ''' </summary>
    Sub Cargar(ByVal f As FF5e, ByVal rom As String, ByVal tabla As String)
        Pulsar(Sub()
                   f.AbrirROMFF5HackeadaEnEspañolToolStripMenuItem.PerformClick()
                   f.abrirtabla2.PerformClick()
               End Sub, rom, tabla)
    End Sub

    ''' <summary>
    ''' Opens the ROM, the table and a script to insert through the menus.
    ''' </summary>
    Sub ParaInsertar(ByVal f As FF5e, ByVal rom As String, ByVal script As String)
        Cargar(f, rom, Tabla())
        Pulsar(Sub() f.AbrirScriptAInsertarToolStripMenuItem.PerformClick(), Archivo("insertar.FF5", script))
    End Sub

    ''' <summary>
    ''' A table with single bytes, a text pair, a tag, a four-digit entry for "{..}" and another
    ''' for a plain letter, the end code 00 and the line code 01.
    ''' </summary>
    Function Tabla() As String
        Return Archivo("tabla.tbl", Join({"FF= ", "41=A", "42=B", "43=C", "80=xy", "05=<Nombre>", "0A0B={ab}", "1234=Q", "/00", "*01", ""}, vbCrLf))
    End Function

    ''' <summary>
    ''' A ROM image of 2.5 MiB filled with FF, with datos written at posicion.
    ''' </summary>
    Function Rom(ByVal nombre As String, ByVal posicion As Integer, ByVal ParamArray datos() As Byte) As String
        Dim imagen = Enumerable.Repeat(CByte(&HFF), &H280000).ToArray()
        datos.CopyTo(imagen, posicion)
        Dim ruta = Path.Combine(carpeta, nombre)
        File.WriteAllBytes(ruta, imagen)
        Return ruta
    End Function

    Function Archivo(ByVal nombre As String, ByVal contenido As String) As String
        Dim ruta = Path.Combine(carpeta, nombre)
        File.WriteAllText(ruta, contenido)
        Return ruta
    End Function
End Module
