' Tests of frmPedidos's jobs. Mono runs them on the main thread under Xvfb: each test gets a fresh
' copy of the shipped Ejemplo.mdb beside this program, drives the real form through its buttons and
' answers its messages from a timer.
Imports Mono.Data.Sqlite
Imports WindowsApplication1

''' <summary>
''' Runs each test against a freshly copied database and the real frmPedidos, counting passes and
''' failures. Message boxes the form shows are answered from a queue by a timer, so each test queues
''' its answers before the click that raises them.
''' </summary>
Module Tests
    ''' <summary>
    ''' Working copy each test starts from; Sql queries it directly to check what the form wrote.
    ''' </summary>
    Private ReadOnly Base As String = IO.Path.Combine(Application.StartupPath, "Ejemplo.mdb")
    Private Formulario As frmPedidos
    ''' <summary>
    ''' Answers for the coming message boxes, taken in order by Reloj_Tick; a box that finds the
    ''' queue empty gets Cancel.
    ''' </summary>
    Private ReadOnly Respuestas As New Queue(Of DialogResult)
    Private ReadOnly Mensajes As New List(Of String)
    ''' <summary>
    ''' Keeps ticking while a message box is modal, since the box runs its own message loop; that is
    ''' how a PerformClick blocked on a box gets answered.
    ''' </summary>
    Private WithEvents Reloj As New Timer With {.Interval = 50}
    Private Aprobadas, Fallidas As Integer

    ''' <summary>
    ''' Returns 0 only when no test failed, so a calling script can use the exit code. The timer
    ''' starts first because any test's click can raise a box.
    ''' </summary>
    Function Main() As Integer
        Reloj.Start()
        Probar("start shows the first order", AddressOf Arranque)
        Probar("browse: each button, the ends, label and total", AddressOf Navegación)
        Probar("browse: an order with no price shows zeros", AddressOf PedidoSinPrecio)
        Probar("new order: Nuevo, Aceptar, Actualizar writes it", AddressOf NuevoPedido)
        Probar("new order: Cancelar returns to the last order", AddressOf NuevoCancelado)
        Probar("edit every field and save", AddressOf EditarYGuardar)
        Probar("a failed save shows the error and discards the changes", AddressOf GuardadoFallido)
        Probar("delete: No keeps the order, Yes and Actualizar delete it", AddressOf Borrar)
        Probar("exit: No closes without saving, Yes saves", AddressOf Salir)
        Console.WriteLine("{0} passed, {1} failed", Aprobadas, Fallidas)
        Return If(Fallidas = 0, 0, 1)
    End Function

    Private Sub Probar(ByVal nombre As String, ByVal prueba As Action)
        ' Overwriting the copy makes each test independent of what earlier tests saved or deleted.
        IO.File.Copy(IO.Path.Combine(Application.StartupPath, "Original", "Ejemplo.mdb"), Base, True)
        Respuestas.Clear()
        Mensajes.Clear()
        ' An Igual mismatch or any other exception fails only this test, and the run goes on.
        Try
            prueba()
            Aprobadas += 1
            Console.WriteLine("ok     " & nombre)
        Catch ex As Exception
            Fallidas += 1
            Console.WriteLine("FAILED " & nombre & ": " & ex.ToString)
        End Try
        ' A form left open is closed with No queued, so if it asks to save pending changes it
        ' closes without writing. A form a test already closed is disposed and skipped, and a No
        ' left unused is dropped by the next Clear.
        If Formulario IsNot Nothing AndAlso Not Formulario.IsDisposed Then
            Respuestas.Enqueue(DialogResult.No)
            Formulario.Close()
        End If
    End Sub

    ' Answers each message box with the next queued answer and keeps its text.
    Private Sub Reloj_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Reloj.Tick
        ' Handles only the first modal form per tick. The text comes from that form's private
        ' field msgbox_text, and setting DialogResult closes the box, so its caller receives that
        ' answer.
        For Each abierto As Form In Application.OpenForms
            If abierto.Modal Then
                Mensajes.Add(abierto.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(abierto))
                abierto.DialogResult = If(Respuestas.Count > 0, Respuestas.Dequeue, DialogResult.Cancel)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' DoEvents lets the newly shown form handle its pending messages before the test reads its
    ''' controls.
    ''' </summary>
    Private Sub Abrir()
        Formulario = New frmPedidos
        Formulario.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Searches nested containers too, so buttons inside panels are found. Returning Object leaves
    ''' callers to reach Text, Value or Enabled by late binding. A missing name throws and fails the
    ''' test.
    ''' </summary>
    Private Function Control(ByVal nombre As String) As Object
        Return Formulario.Controls.Find(nombre, True)(0)
    End Function

    ' Clicks a button as a user does, moving the focus onto it first; the answers go to its messages.
    Private Sub Pulsar(ByVal nombre As String, ByVal ParamArray respuestasDelBotón() As DialogResult)
        ' Answers are queued before the click because the click does not return until each box it
        ' raises has been answered.
        For Each respuesta In respuestasDelBotón
            Respuestas.Enqueue(respuesta)
        Next
        ' With the focus moved first, whatever the previous control does on losing focus happens
        ' before the click, as with a mouse.
        Control(nombre).Focus()
        CType(Control(nombre), Button).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Reads or changes the working copy without going through the form. PedidoSinPrecio uses it
    ''' for an UPDATE, which Fill runs even though it returns no rows. Using closes the connection,
    ''' so the file is free for the next copy or delete.
    ''' </summary>
    Private Function Sql(ByVal texto As String) As DataTable
        Dim tabla As New DataTable
        Using conexión As New SqliteConnection("Data Source=" & Base), adaptador As New SqliteDataAdapter(texto, conexión)
            adaptador.Fill(tabla)
        End Using
        Return tabla
    End Function

    ''' <summary>
    ''' Snapshot of the matching rows as text, one line per row with fields joined by |. Ordering by
    ''' id lets two snapshots compare line for line, and the condition 1 takes every row.
    ''' </summary>
    Private Function Pedidos(ByVal condición As String) As String
        Dim filas As New Text.StringBuilder
        For Each fila As DataRow In Sql("SELECT * FROM Pedidos WHERE " & condición & " ORDER BY IdPedido").Rows
            filas.AppendLine(String.Join("|", fila.ItemArray))
        Next
        Return filas.ToString
    End Function

    ''' <summary>
    ''' Object.Equals also compares types, so expected values are written in the exact type
    ''' obtained. For example, Igual(4, 4D) fails because Integer and Decimal differ, hence 4D for
    ''' NumericUpDown values.
    ''' </summary>
    Private Sub Igual(ByVal esperado As Object, ByVal obtenido As Object, ByVal qué As String)
        If Not Object.Equals(esperado, obtenido) Then
            Throw New Exception(String.Format("{0}: expected <{1}>, got <{2}>", qué, esperado, obtenido))
        End If
    End Sub

    ''' <summary>
    ''' The total is checked against its currency text in the running culture; for order 1, 4 × 2.5
    ''' gives 10.
    ''' </summary>
    Private Sub Muestra(ByVal id As String, ByVal posición As String, ByVal total As Double)
        Igual(id, Control("txtIdPedido").Text, "IdPedido")
        Igual(posición, Control("lblPosición").Text, "label")
        Igual(String.Format("{0:C}", total), Control("txtTotal").Text, "total")
    End Sub

    ''' <summary>
    ''' Checks that the form is back in browsing mode after Aceptar or Cancelar.
    ''' </summary>
    Private Sub BotonesNormales()
        Igual(True, Control("btnBorrar").Enabled And Control("btnSalir").Enabled And Control("PanelNavegación").Enabled, "Borrar, Salir and browsing enabled")
        Igual(False, Control("btnAceptar").Visible Or Control("btnCancelar").Visible, "Aceptar and Cancelar visible")
    End Sub

    Private Sub Arranque()
        Abrir()
        Muestra("1", "Pedido 1 de 3", 10)
        Igual("Martínez Ruiz", Control("cmbClientes").Text, "client")
        Igual("Tornillos", Control("cmbProductos").Text, "product")
        Igual(#11/2/2026#, Control("dtpFecha").Value, "date")
        Igual(4D, Control("nudCantidad").Value, "quantity")
        Igual("2.5", Control("txtPrecio").Text, "price")
        Igual(False, Control("chkPagado").Checked, "paid")
    End Sub

    ''' <summary>
    ''' Anterior on the first order and Siguiente on the last each show one message, answered OK,
    ''' and leave the position unchanged.
    ''' </summary>
    Private Sub Navegación()
        Abrir()
        Pulsar("btnAnterior", DialogResult.OK)
        Igual("Se ha llegado al primer pedido", Mensajes.LastOrDefault, "message on the first")
        Muestra("1", "Pedido 1 de 3", 10)
        Pulsar("btnSiguiente")
        Muestra("2", "Pedido 2 de 3", 12.5)
        Pulsar("btnÚltimo")
        Muestra("3", "Pedido 3 de 3", 10.5)
        Pulsar("btnSiguiente", DialogResult.OK)
        Igual("Se ha llegado al último pedido", Mensajes.LastOrDefault, "message on the last")
        Muestra("3", "Pedido 3 de 3", 10.5)
        Pulsar("btnAnterior")
        Muestra("2", "Pedido 2 de 3", 12.5)
        Pulsar("btnPrimero")
        Muestra("1", "Pedido 1 de 3", 10)
    End Sub

    ''' <summary>
    ''' The price is cleared before the form loads; the form is expected to show 0 for price,
    ''' quantity and total rather than fail on the null.
    ''' </summary>
    Private Sub PedidoSinPrecio()
        Sql("UPDATE Pedidos SET Precio = NULL WHERE IdPedido = 2")
        Abrir()
        Pulsar("btnSiguiente")
        Muestra("2", "Pedido 2 de 3", 0)
        Igual("0", Control("txtPrecio").Text, "price")
        Igual(0D, Control("nudCantidad").Value, "quantity")
    End Sub

    Private Sub NuevoPedido()
        ' Rows are compared before and after, showing that the save touches only the new order.
        Dim antes As String = Pedidos("IdPedido < 4")
        Abrir()
        Pulsar("btnNuevo")
        Igual(False, Control("btnBorrar").Enabled Or Control("btnSalir").Enabled Or Control("PanelNavegación").Enabled, "Borrar, Salir or browsing enabled")
        Igual(True, Control("btnAceptar").Visible And Control("btnCancelar").Visible, "Aceptar and Cancelar visible")
        ' The new id is the highest id plus one: three orders give 4.
        Igual("4", Control("txtIdPedido").Text, "new id")
        Igual(Today, Control("dtpFecha").Value.Date, "date")
        Igual(1D, Control("nudCantidad").Value, "quantity")
        Igual(False, Control("chkPagado").Checked, "paid")
        Igual("García López", Control("cmbClientes").Text, "first client")
        Igual("Tornillos", Control("cmbProductos").Text, "first product")
        ' Focusing the price box first means the click on Aceptar takes the focus from it, as when
        ' a user types.
        Control("txtPrecio").Focus()
        Control("txtPrecio").Text = "7"
        Pulsar("btnAceptar")
        BotonesNormales()
        Pulsar("btnActualizar")
        ' Expected row: client 1, product 1, price 7, quantity 1, today's date and not paid.
        ' date(Fecha) keeps only the day part, so the time of day cannot differ.
        Igual(String.Join("|", 4L, 1L, 1L, 7D, 1L, Today.ToString("yyyy-MM-dd"), False), String.Join("|", Sql("SELECT IdPedido, IdCliente, Producto, Precio, Cantidad, date(Fecha) AS Fecha, Pagado FROM Pedidos WHERE IdPedido = 4").Rows(0).ItemArray), "new order")
        Igual(antes, Pedidos("IdPedido < 4"), "the other orders")
        ' Nuevo after deleting the last order, before saving, takes the highest remaining id.
        Pulsar("btnÚltimo")
        Pulsar("btnBorrar", DialogResult.Yes)
        Pulsar("btnNuevo")
        Igual("4", Control("txtIdPedido").Text, "new id after deleting the last")
        Control("txtPrecio").Focus()
        Control("txtPrecio").Text = "6"
        Pulsar("btnAceptar")
        Pulsar("btnActualizar")
        ' A price of 6 here shows that both the delete and the new insert of id 4 were written.
        Igual(6D, Sql("SELECT Precio FROM Pedidos WHERE IdPedido = 4").Rows(0)(0), "price of the order that replaced it")
        Igual(antes, Pedidos("IdPedido < 4"), "the other orders")
    End Sub

    ''' <summary>
    ''' Cancelar must drop the unsaved new row, so saving on exit with Yes leaves every order as it
    ''' was.
    ''' </summary>
    Private Sub NuevoCancelado()
        Dim antes As String = Pedidos("1")
        Abrir()
        Pulsar("btnÚltimo")
        Pulsar("btnNuevo")
        Pulsar("btnCancelar")
        BotonesNormales()
        Muestra("3", "Pedido 3 de 3", 10.5)
        Pulsar("btnSalir", DialogResult.Yes)
        Igual(antes, Pedidos("1"), "orders")
    End Sub

    ''' <summary>
    ''' As the expected row shows, index 2 in the client list is client id 3 and index 1 in the
    ''' products is product 2; 5 × 3 makes the total 15.
    ''' </summary>
    Private Sub EditarYGuardar()
        Dim antes As String = Pedidos("IdPedido <> 2")
        Abrir()
        Pulsar("btnSiguiente")
        Control("cmbClientes").SelectedIndex = 2
        Control("cmbProductos").SelectedIndex = 1
        Control("txtPrecio").Text = "3"
        Control("nudCantidad").Value = 5
        Control("dtpFecha").Value = #12/24/2026#
        Control("chkPagado").Checked = False
        Pulsar("btnActualizar")
        ' Trim drops the line end Pedidos appends, and both sides format the date the same way
        ' through String.Join.
        Igual(String.Join("|", 2L, 3L, 2L, 3D, 5L, #12/24/2026#, False), Pedidos("IdPedido = 2").Trim, "saved order")
        Igual(antes, Pedidos("IdPedido <> 2"), "the other orders")
        Igual("Sánchez Gil", Control("cmbClientes").Text, "client shown")
        Muestra("2", "Pedido 2 de 3", 15)
    End Sub

    ''' <summary>
    ''' Deleting the database after the form has loaded its data makes Actualizar fail. The form
    ''' must show one error, restore the loaded price 2.5 and keep browsing from the data it holds.
    ''' </summary>
    Private Sub GuardadoFallido()
        Abrir()
        Control("txtPrecio").Text = "9"
        IO.File.Delete(Base)
        Pulsar("btnActualizar", DialogResult.OK)
        Igual(1, Mensajes.Count, "error messages")
        Igual("2.5", Control("txtPrecio").Text, "price after the failure")
        Pulsar("btnSiguiente")
        Muestra("2", "Pedido 2 de 3", 12.5)
    End Sub

    ''' <summary>
    ''' Yes removes order 1 from view at once, so order 2 becomes Pedido 1 de 2. Actualizar writes
    ''' the deletion, and the rows stay the same after closing with Yes.
    ''' </summary>
    Private Sub Borrar()
        Dim quedan As String = Pedidos("IdPedido > 1")
        Abrir()
        Pulsar("btnBorrar", DialogResult.No)
        Igual("¿Desea borrar el pedido actual?", Mensajes.LastOrDefault, "question")
        Muestra("1", "Pedido 1 de 3", 10)
        Pulsar("btnBorrar", DialogResult.Yes)
        Muestra("2", "Pedido 1 de 2", 12.5)
        Pulsar("btnActualizar")
        Igual(quedan, Pedidos("1"), "orders after Actualizar")
        Pulsar("btnSalir", DialogResult.Yes)
        Igual(quedan, Pedidos("1"), "orders after closing")
    End Sub

    ''' <summary>
    ''' No must dispose the form without writing the price 8; Yes must write it for order 1 only.
    ''' </summary>
    Private Sub Salir()
        Dim antes As String = Pedidos("1")
        Dim otros As String = Pedidos("IdPedido > 1")
        Abrir()
        Control("txtPrecio").Text = "8"
        Pulsar("btnSalir", DialogResult.No)
        Igual("¿Guardar las modificaciones pendientes?", Mensajes.LastOrDefault, "question")
        Igual(True, Formulario.IsDisposed, "form closed")
        Igual(antes, Pedidos("1"), "orders after No")
        Abrir()
        Control("txtPrecio").Text = "8"
        Pulsar("btnSalir", DialogResult.Yes)
        Igual(8D, Sql("SELECT Precio FROM Pedidos WHERE IdPedido = 1").Rows(0)(0), "price after Yes")
        Igual(otros, Pedidos("IdPedido > 1"), "the other orders")
    End Sub
End Module
