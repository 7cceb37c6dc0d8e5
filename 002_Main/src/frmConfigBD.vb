' Lets the user pick a SQL Server host, the Biostar and CynoLin database names and the login, test
' them, and store them in ConfigBD. On load the fields are filled from ConfigBD, with defaults
' written back for empty values. Load also starts a one-shot timer that lists the SQL Server
' instances in the server combo after the form appears. Any edit or change of authentication
' disables OK, and btnTest enables it again only after a successful connection, so OK saves values
' that were just tested. Both buttons run ValidarForm first.
Imports ctlIng

Public Class frmConfigBD
    ''' <summary>
    ''' True loads the texts through LANG; False keeps the fixed Spanish texts written in this
    ''' class.
    ''' </summary>
    Dim bIdioma As Boolean
    Public Sub New(Optional ByVal idioma As Boolean = True)

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()
        bIdioma = idioma
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Private Sub frmConfigBD_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The 100 ms delay lets the form appear before the blocking network search in
        ' cargarInstanciasSQL runs, and the Tick handler stops the timer so the search runs once.
        TimerInstanciasSQL.Interval = 100
        TimerInstanciasSQL.Start()
        cargarCmbAutenticacion()
        Dim dBDBiostar As String
        Dim dBDCynoLin As String
        Dim dRutaBD As String
        If bIdioma Then
            CargarTextoControles(Me, LANG.diccLANG, Nothing)
            Me.Text = LANG.GetTextoLang("sFrmConfigName")
        Else
            Me.Text = "CONFIGURACIÓN SERVIDOR BASE DE DATOS"
        End If

        'Permisos de Gestor: solo lectura
        If Aplicacion.Rol = Aplicacion.roles.gestor Then
            ControlesReadOnly(Me, True, Nothing)
        End If

        ' In BiominiTeclado mode the test opens only the CynoLin database, so the Biostar name is
        ' not editable.
        If (ConfigAPP.configInput = ConfigAPP.eConfigInput.BiominiTeclado) Then
            tbBDBiostar.ReadOnly = True
        End If

        '+++++++BASE DE DATOS+++++++++
        dRutaBD = ConfigBD.RutaBD
        ' Empty values are replaced by defaults and written back at once, so ConfigBD holds them
        ' even if the dialog is then cancelled.
        If dRutaBD = "" Then
            dRutaBD = "127.0.0.1"
            ConfigBD.RutaBD = dRutaBD
        End If

        dBDBiostar = ConfigBD.BDBiostar
        If dBDBiostar = "" Then
            dBDBiostar = "Biostar"
            ConfigBD.BDBiostar = dBDBiostar
        End If

        dBDCynoLin = ConfigBD.BDCynoLin
        If dBDCynoLin = "" Then
            dBDCynoLin = "CynoLin"
            ConfigBD.BDCynoLin = dBDCynoLin
        End If

        cmbServidores.Text = dRutaBD
        tbBDBiostar.Text = ConfigBD.BDBiostar
        tbBDCynoLin.Text = ConfigBD.BDCynoLin
        ' Changing the index fires cmbAutenticacion_SelectedIndexChanged, which blanks the user
        ' and password, so those two fields must be filled after this line.
        cmbAutenticacion.SelectedIndex = ConfigBD.Autenticacion
        tbUsuario.Text = ConfigBD.Usuario
        tbPassword.Text = ConfigBD.Password

        'Definimos la página de Ayuda del Sistema
        Aplicacion.seccionAyuda = Aplicacion.seccionesAyuda.baseDatos
        Aplicacion.subSeccionAyuda = Aplicacion.subSeccionesAyuda.baseDatos_configuracion

    End Sub

    ''' <summary>
    ''' Checks the fields in order and stops at the first empty one, showing its warning and
    ''' clearing the status box. The Biostar name is required only in Suprema mode, while the
    ''' CynoLin name is always required.
    ''' </summary>
    Private Function ValidarForm() As Boolean
        Dim dMensaje As String
        Dim dMensajeBD As String
        Dim dMensajeBDCynoLin As String
        If cmbServidores.Text = "" Then
            If bIdioma Then
                dMensaje = LANG.GetTextoLang("sMsgRutaBaseDatos")
            Else
                dMensaje = "Debe indicar la ruta destino de la base de datos"
            End If

            MessageBox.Show(dMensaje, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            tbEstadoConexion.Clear()
            Return False
        ElseIf tbBDBiostar.Text = "" And ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema Then
            If bIdioma Then
                dMensajeBD = LANG.GetTextoLang("sMsgNombreBDBiostar")
            Else
                dMensajeBD = "Debe indicar el nombre de la base de datos Biostar"
            End If

            MessageBox.Show(dMensajeBD, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            tbEstadoConexion.Clear()
            Return False
        ElseIf tbBDCynoLin.Text = "" Then
            If bIdioma Then
                dMensajeBDCynoLin = LANG.GetTextoLang("sMsgNombreBaseDatosD2")
            Else
                dMensajeBDCynoLin = "Debe indicar el nombre de la base de datos CynoLin"
            End If

            MessageBox.Show(dMensajeBDCynoLin, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            tbEstadoConexion.Clear()
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'VALIDACION
        If ValidarForm() = False Then
            Exit Sub
        End If
        ' Authentication is not written here because the test already stored it, and changing it
        ' since then would have disabled OK.
        ConfigBD.BDConfig = True
        ConfigBD.RutaBD = cmbServidores.Text
        ConfigBD.BDBiostar = tbBDBiostar.Text
        ConfigBD.BDCynoLin = tbBDCynoLin.Text
        ConfigBD.Usuario = tbUsuario.Text
        ConfigBD.Password = tbPassword.Text

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Setting DialogResult on a form shown modally closes it and leaves ConfigBD untouched.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnTest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTest.Click
        'VALIDACION 
        If ValidarForm() = False Then
            Exit Sub
        End If
        'CONECTAR A UNA BASE DE DATOS
        Dim bConectado As Boolean
        Dim dMensaje As String
        tbEstadoConexion.Clear()
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()

        ' ConfigBD is updated before connecting and keeps these values even when the connection
        ' fails.
        ConfigBD.BDConfig = True
        ConfigBD.Autenticacion = cmbAutenticacion.SelectedIndex
        ConfigBD.RutaBD = cmbServidores.Text
        ConfigBD.BDBiostar = tbBDBiostar.Text
        ConfigBD.BDCynoLin = tbBDCynoLin.Text
        ConfigBD.Usuario = tbUsuario.Text
        ConfigBD.Password = tbPassword.Text

        ' bConectado starts as False, so an input mode other than these two reports no connection.
        If ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema Then
            bConectado = myADO.AbrirConexion(myADO.tBDLista.Biostar)
            dMensaje = myADO.sMsgErrorConex
            ' And, not AndAlso, so CynoLin is tried even when Biostar fails and both error
            ' messages are collected.
            bConectado = bConectado And myADO.AbrirConexion(myADO.tBDLista.CynoLin)
            dMensaje = dMensaje + myADO.sMsgErrorConex

        ElseIf ConfigAPP.configInput = ConfigAPP.eConfigInput.BiominiTeclado Then
            bConectado = myADO.AbrirConexion(myADO.tBDLista.CynoLin)
            dMensaje = myADO.sMsgErrorConex
        End If

        Me.Cursor = Cursors.Default
        If bConectado Then
            tbEstadoConexion.Text = "Conectado al servidor " + ConfigBD.RutaBD
            ' The gestor role is read-only and never gets OK enabled.
            If Aplicacion.Rol <> Aplicacion.roles.gestor Then
                btnOK.Enabled = True
            End If
        Else
            tbEstadoConexion.Text = dMensaje
        End If
    End Sub

    Private Sub cargarCmbAutenticacion()
        ' The list order fixes the indexes, 0 for SQL and 1 for Windows. These indexes are
        ' compared with tipoAutenticacion.SQL and stored in ConfigBD.Autenticacion.
        Dim dAutenticacion As New List(Of String)
        dAutenticacion.Add("Autenticación SQL")
        dAutenticacion.Add("Autenticación Windows")
        cmbAutenticacion.DataSource = dAutenticacion
    End Sub

    ''' <summary>
    ''' Every edit invalidates the last test, so the user must press the test button again before OK
    ''' is available.
    ''' </summary>
    Private Sub tbTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    cmbServidores.TextChanged, _
    tbBDBiostar.TextChanged, _
    tbBDCynoLin.TextChanged, _
    tbUsuario.TextChanged, _
    tbPassword.TextChanged
        btnOK.Enabled = False
    End Sub

    Private Sub cmbAutenticacion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAutenticacion.SelectedIndexChanged
        ' Switching the mode discards the credentials, and they stay editable only under SQL
        ' authentication.
        tbUsuario.Text = ""
        tbPassword.Text = ""
        tbUsuario.Enabled = (cmbAutenticacion.SelectedIndex = ConfigBD.tipoAutenticacion.SQL)
        tbPassword.Enabled = cmbAutenticacion.SelectedIndex = ConfigBD.tipoAutenticacion.SQL
        btnOK.Enabled = False
    End Sub

    Private Sub cargarInstanciasSQL()
        Dim nServidorLocalDefault As Integer = -1
        Me.Cursor = Cursors.WaitCursor
        Me.cmbServidores.Enabled = False
        Dim enumServidores As Data.Sql.SqlDataSourceEnumerator = Data.Sql.SqlDataSourceEnumerator.Instance
        'conexion con SQL Server y la enumeracion con GetDataSource() de cadenas de conexión a servidores de        instancia disponibles.
        Dim tabla As DataTable
        ' GetDataSources blocks the UI thread while it searches the network, which is why the wait
        ' cursor is shown and the combo is disabled meanwhile.
        tabla = enumServidores.GetDataSources

        'LLenar Combobox
        cmbServidores.Items.Clear()
        For Each fila As DataRow In tabla.Rows
            ' A default instance has no name and is reached by the server name alone.
            cmbServidores.Items.Add(fila("ServerName") & If(TypeOf (fila("InstanceName")) Is DBNull, "", "\" & fila("InstanceName")))
            ' Example: with InstanciaDefault set to SQLEXPRESS, the rows (PC1, SQLEXPRESS) and
            ' (PC2, null) give the items PC1\SQLEXPRESS and PC2 and select index 0. If several
            ' rows match, the last one wins.
            If Not (TypeOf (fila("InstanceName")) Is DBNull) Then
                If fila("InstanceName") = ConfigBD.InstanciaDefault Then
                    nServidorLocalDefault = cmbServidores.Items.Count - 1
                End If
            End If
        Next
        If nServidorLocalDefault <> -1 And nServidorLocalDefault < cmbServidores.Items.Count Then
            ' Selecting the item replaces the server text loaded from ConfigBD and, through
            ' TextChanged, disables OK.
            cmbServidores.SelectedIndex = nServidorLocalDefault
        End If
        cmbServidores.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub TimerInstanciasSQL_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerInstanciasSQL.Tick
        ' The timer is stopped before enumerating so that later ticks cannot start the slow search
        ' again.
        TimerInstanciasSQL.Stop()
        cargarInstanciasSQL()
    End Sub

    Private Sub btnRefreshServers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshServers.Click
        ' Repeats the same blocking enumeration on demand, and this rebuilds the list and may
        ' reselect the default instance.
        cargarInstanciasSQL()
    End Sub
End Class
