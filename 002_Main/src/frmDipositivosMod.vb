''' <summary>
''' Form for viewing or editing one row of the DISPOSITIVOS table, keyed by the "id" column. Both
''' constructors call Ini to set the table, key column and mode, and the three-argument one also
''' sets the key value and a display name. On load, a demo database forces view mode, and then the
''' record is read into the controls, which are locked in view mode. Save writes the record back
''' only in edit mode, then closes.
''' </summary>
Public Class frmDipositivosMod
    Private sNombre As String
    Public Sub New(ByVal modo As Integer)

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Ini(modo)

    End Sub
    ''' <summary>
    ''' The key value is set after Ini, and the load handler reads the record by that key; the
    ''' one-argument constructor never assigns it.
    ''' </summary>
    Public Sub New(ByVal modo As Integer, ByVal sValorPK As String, ByVal sName As String)

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().


        Ini(modo)
        Me.valorPK = sValorPK
        sNombre = sName


    End Sub
    Private Sub Ini(ByVal modo As Integer)
        Me.TABLA = "DISPOSITIVOS"
        Me.clavePK = "id"

        Me.modoForm = modo
    End Sub
    Private Sub frmDipositivosMod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This check runs before the Select, so on a demo database an Edicion form becomes
        ' read-only and Save only closes it.
        If ConfigBD.BDDemo Then
            MessageBox.Show("La configuración de dispositivos está deshabilitada en la demo.", Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.modoForm = Modo.Vista
        End If


        Select Case Me.modoForm
            Case Modo.Edicion
                BDInterfazLink.ShowRegistroBD(Me, Me.ObtenerRegistroPorPK(Nothing, myADO.tBDLista.CynoLin), Nothing)

            Case Modo.Vista
                BDInterfazLink.ShowRegistroBD(Me, Me.ObtenerRegistroPorPK(Nothing, myADO.tBDLista.CynoLin), Nothing)
                BDInterfazLink.ControlesReadOnly(Me, True, Nothing)

        End Select

        ' sNombre is set only by the three-argument constructor; otherwise it stays Nothing.
        lbDispositivo.Text = sNombre
        Me.Text = LANG.GetTextoLang("sMsgDeviceProperties")
        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)
    End Sub

    Private Sub btGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGuardar.Click
        Select Case modoForm
            ' Only Edicion mode saves. Every other mode just closes the window.
            Case Modo.Edicion
                ' Writes the control values back to the row matching valorPK, through the same
                ' CynoLin database used to load it.
                Me.ActualizarRegistroPorPK(Nothing, myADO.tBDLista.CynoLin)

                MessageBox.Show(LANG.GetTextoLang("sMsgRegAct"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Select

        Me.Close()
    End Sub
End Class
