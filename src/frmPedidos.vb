Imports System.Data.OleDb
Imports System.Data

Public Class frmPedidos
    Private cn As New OleDbConnection
    Private daPedidos, daClientes, daProductos As OleDbDataAdapter
    Private ds As New DataSet
    Private nombreBBDD As String = Application.StartupPath & "\Ejemplo.mdb"
    Private WithEvents bs As New BindingSource
    Private PosiciónActual As Long

    Private Sub frmPedidos_Load(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles MyBase.Load
        'Cargamos los datos
        ConectarADatos()
        'No se debe poder cambiar el código del pedido
        txtIdPedido.Enabled = False
        EnlazarADatos()
        'Nos aseguramos de que el lblPosición muestre el número correcto.
        bs.MoveLast()
        bs.MoveFirst()
    End Sub

    Private Sub ConectarADatos()
        'Cargamos los datos de la base de datos
        'Conectamos
        cn.ConnectionString = "PROVIDER=Microsoft.Jet.OleDb.4.0;" & _
                        "Data source=" & nombreBBDD
        'Tomamos las tablas relevantes para nuestra aplicación
        daPedidos = New OleDbDataAdapter("SELECT * FROM Pedidos", cn)
        daProductos = New OleDbDataAdapter("SELECT * FROM Productos", cn)
        daClientes = New OleDbDataAdapter("SELECT *,Apellidos & ', ' & nombre AS  NombreCompleto FROM Clientes", cn)
        'Descargamos los datos
        cn.Open()
        daPedidos.Fill(ds, "Pedidos")
        daClientes.Fill(ds, "Clientes")
        daProductos.Fill(ds, "Productos")
        'generamos las ordenes sql que necesitamos
        Dim claves(0) As DataColumn
        claves(0) = ds.Tables("Pedidos").Columns("IdPedido")
        ' With IdPedido as key, adding an order whose id already exists raises a constraint error.
        ds.Tables("Pedidos").PrimaryKey = claves
        claves(0) = ds.Tables("Clientes").Columns("IdCliente")
        ds.Tables("Clientes").PrimaryKey = claves
        ' A new order must not be null where the quantity, date and paid controls are bound.
        ds.Tables("Pedidos").Columns("Cantidad").DefaultValue = 1
        ds.Tables("Pedidos").Columns("Fecha").DefaultValue = Date.Today
        ds.Tables("Pedidos").Columns("Pagado").DefaultValue = False
        ' Creating the builder generates the insert, update and delete commands for daPedidos;
        ' without it daPedidos.Update fails on any change. Only Pedidos gets one, so Clientes and
        ' Productos are never written back.
        Dim Cbs As New OleDbCommandBuilder(daPedidos)
        cn.Close()
    End Sub

    Private Sub EnlazarADatos()
        ' Enlaza los controles a los datos a través de ds
        bs.DataSource = ds
        bs.DataMember = "Pedidos"

        txtIdPedido.DataBindings.Add(New Binding("Text", bs, "IdPedido", True))
        txtPrecio.DataBindings.Add(New Binding("Text", bs, "Precio", True))
        nudCantidad.DataBindings.Add(New Binding("Value", bs, "Cantidad", True))
        dtpFecha.DataBindings.Add(New Binding("Value", bs, "Fecha", True))
        chkPagado.DataBindings.Add(New Binding("Checked", bs, "Pagado", True))

        cmbProductos.DataSource = ds.Tables("Productos")
        cmbProductos.DisplayMember = "Producto"
        cmbProductos.ValueMember = "IdProducto"
        cmbProductos.DataBindings.Add(New Binding("SelectedValue", bs, "Producto", True))

        cmbClientes.DataSource = ds.Tables("Clientes")
        cmbClientes.DisplayMember = "Apellidos"
        cmbClientes.ValueMember = "IdCliente"
        cmbClientes.DataBindings.Add(New Binding("SelectedValue", bs, "IdCliente", True))
        ' Subscribed after the bindings, so that it runs once they show the new order.
        AddHandler bs.CurrencyManager.PositionChanged, AddressOf bs_PositionChanged

    End Sub

    Private Sub bs_PositionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'Cuando la posición cambie, actualizamos el texto.
        lblPosición.Text = String.Format("Pedido {0} de {1}", bs.Position + 1, bs.Count)
        ' When the price is not numeric both values become 0, so CDbl below does not throw.
        If Not (IsNumeric(txtPrecio.Text) And IsNumeric(nudCantidad.Value)) Then
            txtPrecio.Text = 0
            nudCantidad.Value = 0
        End If
        ' The currency format follows the current culture: 2.5 by 4 shows 10 as money. The total
        ' is only recomputed on a position change, not while editing.
        txtTotal.Text = String.Format("{0:C}", CDbl(txtPrecio.Text) * nudCantidad.Value)
    End Sub

    Private Sub btnSiguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSiguiente.Click
        ' Se mueve al siguiente. En caso de estar al final muestra un mensaje de error.
        If bs.Position < bs.Count - 1 Then
            bs.MoveNext()
        Else
            MessageBox.Show("Se ha llegado al último pedido", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub btnPrimero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrimero.Click
        bs.MoveFirst()
    End Sub

    Private Sub btnAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnterior.Click
        ' Se mueve al anterior. En caso de estar al comienzo muestra un mensaje de error.
        If bs.Position > 0 Then
            bs.MovePrevious()
        Else
            MessageBox.Show("Se ha llegado al primer pedido", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub btnÚltimo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnÚltimo.Click
        bs.MoveLast()
    End Sub

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        ' Se cerrará automáticamente grabando las modificaciones
        Me.Close()
    End Sub

    Private Sub btnActualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActualizar.Click
        ValidateChildren(ValidationConstraints.None)
        bs.EndEdit()
        If ds.GetChanges IsNot Nothing Then
            Try
                daPedidos.Update(ds, "Pedidos")
                ' Marks as unchanged whatever the adapter did not write.
                ds.AcceptChanges()
                bs.ResetBindings(False)
            Catch ex As Exception
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Discards every pending change in Pedidos, not only the row that failed.
                ds.Tables("Pedidos").RejectChanges()
                bs.ResetBindings(False)
            End Try
        End If
    End Sub

    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        'Borramos el registro actual
        If bs.Current IsNot Nothing Then
            If MessageBox.Show("¿Desea borrar el pedido actual?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                ' Only marks the row deleted; the database keeps it until Actualizar runs.
                bs.RemoveCurrent()
                bs_PositionChanged(bs, EventArgs.Empty)
            End If

        End If
    End Sub

    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevo.Click
        'Entramos en modo edición. Comenzamos inhabitando los botones que nos interesa
        btnBorrar.Enabled = False
        btnSalir.Enabled = False
        btnNuevo.Enabled = False
        btnActualizar.Enabled = True
        PanelNavegación.Enabled = False
        'Y sacamos los botones de aceptar y cancelar
        btnCancelar.Visible = True
        btnAceptar.Visible = True
        'Creamos un nuevo pedido
        PosiciónActual = bs.Position
        bs.AddNew()
        bs.Position = bs.Count - 1
        ' Takes the highest id of the orders not deleted, plus one; 1 when there are none.
        Dim ÚltimoId As Object = ds.Tables("Pedidos").Compute("Max(IdPedido)", "")
        txtIdPedido.Text = If(IsDBNull(ÚltimoId), 0, ÚltimoId) + 1
        dtpFecha.Value = Date.Now
        nudCantidad.Value = 1
        chkPagado.Checked = False
        ' Selecting index 0 needs at least one client and one product loaded.
        cmbClientes.SelectedIndex = 0
        cmbProductos.SelectedIndex = 0
        txtIdPedido.Focus()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        'Queremos descartar todos los cambios en el pedido
        bs.CancelEdit()
        ' Recuperamos la posición inicial
        btnBorrar.Enabled = True
        btnSalir.Enabled = True
        btnNuevo.Enabled = True
        btnActualizar.Enabled = True
        PanelNavegación.Enabled = True
        'Y sacamos los botones de aceptar y cancelar
        btnCancelar.Visible = False
        btnAceptar.Visible = False
        bs.Position = PosiciónActual
        ' The position may not change, and then no PositionChanged updates the label and total.
        bs_PositionChanged(bs, EventArgs.Empty)

    End Sub

    ''' <summary>
    ''' The new row stays pending until EndEdit in Actualizar or on closing commits it.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        btnBorrar.Enabled = True
        btnSalir.Enabled = True
        btnNuevo.Enabled = True
        btnActualizar.Enabled = True
        PanelNavegación.Enabled = True
        'Y sacamos los botones de aceptar y cancelar
        btnCancelar.Visible = False
        btnAceptar.Visible = False
    End Sub

    Private Sub frmPedidos_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'Hay que revisar y asegurarse de grabar.
        bs.EndEdit()
        If ds.GetChanges IsNot Nothing Then
            If MessageBox.Show("¿Guardar las modificaciones pendientes?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ' A failed save shows its message but does not stop the form from closing.
                btnActualizar.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtTotal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotal.TextChanged

    End Sub
End Class
