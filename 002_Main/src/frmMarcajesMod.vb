''' <summary>
''' Edits or creates a single clock-in record through the inherited table-link base, which is given
''' the table name, key column and mode. One constructor serves new records and can preselect a
''' user, and the other receives the key of the record to edit. On load, both combo boxes are bound,
''' and then the fields are either filled from the stored record or defaulted to the current time.
''' On save, the date, hour and minute controls are merged into the hidden date text box before the
''' record is updated or inserted.
''' </summary>
Public Class frmMarcajesMod
    Inherits frmLinkTableBase

    Dim liCodUsuario As Integer

    'Constructor para cuando se crea uno nuevo
    Public Sub New(ByVal modo As Integer, Optional ByVal iCodUser As Integer = 0)
        InitializeComponent()
        Ini(modo)
        ' Zero means no user is preselected when the form loads in new mode.
        Me.liCodUsuario = iCodUser
    End Sub

    'Constructor para cuando se modifica
    Public Sub New(ByVal modo As Integer, ByVal sValorPK As String)

        InitializeComponent()
        Ini(modo)
        ' The key value is stored for the later lookup and update calls.
        valorPK = sValorPK
    End Sub

    'Inicialización
    Private Sub Ini(ByVal modo As Integer)
        TABLA = "TB_EVENT_LOG_D2"
        clavePK = "Id"
        modoForm = modo
    End Sub

    Private Sub frmMarcajesMod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)
        cargarComboBox()

        Select Case modoForm
            Case Modo.Edicion
                ' This fills the controls from the record, including tbFecha, which is then parsed
                ' to split the stored timestamp into the date picker and the hour and minute
                ' spinners.
                BDInterfazLink.ShowRegistroBD(Me, ObtenerRegistroPorPK(Nothing, myADO.tBDLista.Biostar), Nothing)
                dtpFecha.Value = CDate(tbFecha.Text)
                nudHora.Value = CDate(tbFecha.Text).Hour
                nudMin.Value = CDate(tbFecha.Text).Minute
                Me.Text = LANG.GetTextoLang("titMarcajesModEdicion")

            Case Modo.Nuevo
                Me.Text = LANG.GetTextoLang("titMarcajesModNuevo")
                If liCodUsuario <> 0 Then
                    cmbUsuario.SelectedValue = liCodUsuario
                End If
                nudHora.Value = Date.Now.Hour
                nudMin.Value = Date.Now.Minute

                ' New entries default to clock-in type 1.
                cmbTipoMarcaje.SelectedValue = 1
        End Select

        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)
    End Sub

    Private Sub cargarComboBox()
        Dim dt As DataTable

        dt = Usuarios.CargarComboUsuarios(-1)
        Me.cmbUsuario.DataSource = dt
        Me.cmbUsuario.DisplayMember = "sUserName"
        Me.cmbUsuario.ValueMember = "nUserIdn"

        dt = ControlPresencia.CargarComboTiposMarcajes
        Me.cmbTipoMarcaje.DataSource = dt
        Me.cmbTipoMarcaje.DisplayMember = "TipoMarcaje"
        Me.cmbTipoMarcaje.ValueMember = "CodTipoMarcaje"

    End Sub

    Private Function validarForm()
        'Comprobar empleado seleccionado
        If cmbUsuario.SelectedValue = 0 Then
            MsgBox(LANG.GetTextoLang("msgSelEmp"), MsgBoxStyle.Exclamation, Aplicacion.APPName)
            Return False
        End If

        Return True
    End Function

    Private Sub btGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGuardar.Click

        If Not validarForm() Then Exit Sub

        ' The text is built as day/month/year plus zero-padded hour and minute; for example, hour
        ' 9 and minute 5 give "09:05".
        tbFecha.Text = Format(dtpFecha.Value, "dd/MM/yyyy") & " " & Format(nudHora.Value, "00") & ":" & Format(nudMin.Value, "00")

        Select Case modoForm
            Case Modo.Edicion
                ActualizarRegistroPorPK(Nothing, myADO.tBDLista.Biostar)
            Case Modo.Nuevo
                InsertarRegistro(Nothing, myADO.tBDLista.Biostar)
        End Select
        ' The form closes after either save, and also in any other mode.
        Me.Close()
    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        Me.Close()
    End Sub
End Class
