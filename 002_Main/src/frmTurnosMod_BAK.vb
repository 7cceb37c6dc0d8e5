Imports System.Globalization

''' <summary>
''' Edits one row of the TURNOS table, keyed by idTurno, through the frmLinkTableBase record calls.
''' Load fills the form from the record and wires the time boxes. Any change to the segment count or
''' to an entry or exit time recomputes tbHoras. Save checks the form, rewrites the four fields of
''' all four segments into stored form, and then inserts or updates depending on modoForm.
''' </summary>
Public Class frmTurnosMod_BAK
    Inherits frmLinkTableBase

    ''' <summary>
    ''' Las cuatro horas de cada tramo; el tramo i se guarda en las columnas tramo{i}HoraE, tramo{i}HorquillaE...
    ''' </summary>
    Private ReadOnly camposTramo() As String = {"HoraE", "HorquillaE", "HoraS", "HorquillaS"}

#Region "New & Ini"

    Public Sub New(ByVal modo As Integer)
        InitializeComponent()
        ' Ini sets modoForm, which chooses the branch in both the Load handler and
        ' btGuardar_Click, along with the table and key names.
        Call Ini(modo)
    End Sub

    ''' <summary>
    ''' Modos edición y vista: sValorPK es el idTurno que se lee con ObtenerRegistroPorPK.
    ''' </summary>
    Public Sub New(ByVal modo As Integer, ByVal sValorPK As String)
        InitializeComponent()
        Call Ini(modo)
        ' valorPK is assigned after Ini, and Load uses it later to read the record through
        ' ObtenerRegistroPorPK.
        valorPK = sValorPK
    End Sub

    Private Sub Ini(ByVal modo As Integer)
        TABLA = "TURNOS"
        clavePK = "idTurno"
        modoForm = modo
    End Sub

#End Region

#Region "FUNCIONES"

    Private Function tramo(ByVal i As Integer, ByVal campo As String) As ctlIng.tbBD
        ' Builds the control name from its parts, so tramo(2, "HoraS") looks up "tbTramo2HoraS" in
        ' gbTramos. A name that is not found gives Nothing, and the caller's next .Text or
        ' .Enabled throws.
        Return gbTramos.Controls("tbTramo" & i & campo)
    End Function

    Private Function nTramos() As Integer
        ' Val returns 0 for empty or non-numeric text. In that case every "1 To nTramos()" loop
        ' runs zero times, and every segment counts as closed.
        Return Val(cmbNTramos.Text)
    End Function

    ''' <summary>
    ''' Lee una hora 'H:MM' o 'HH:MM'.
    ''' </summary>
    Private Function leerHora(ByVal sHora As String, ByRef dHora As Date) As Boolean
        ' "H:mm" accepts one or two hour digits and exactly two minute digits. So "8:05" and
        ' "18:05" parse, while "8:5" and "24:00" fail.
        Return Date.TryParseExact(sHora.Trim, "H:mm", CultureInfo.InvariantCulture, DateTimeStyles.None, dHora)
    End Function

    Private Sub cargarComboBox()
        Dim dt As New DataTable
        dt.Columns.Add("valor", GetType(String))
        For i As Integer = 1 To 4
            ' Rows hold the text "1" to "4", and the same column serves as both display and value.
            dt.Rows.Add(CStr(i))
        Next
        cmbNTramos.DataSource = dt
        cmbNTramos.DisplayMember = "valor"
        cmbNTramos.ValueMember = "valor"
    End Sub

    ''' <summary>
    ''' Solo los nTramos primeros tramos quedan abiertos.
    ''' </summary>
    Private Sub habilitarTramos()
        For i As Integer = 1 To 4
            For Each campo As String In camposTramo
                ' With "2" selected, segments 1 and 2 are enabled and segments 3 and 4 are
                ' disabled.
                tramo(i, campo).Enabled = (i <= nTramos())
            Next
        Next
    End Sub

    ''' <summary>
    ''' Horas del turno: suma de la duración de los tramos abiertos (una salida anterior a la entrada pasa al día siguiente).
    ''' </summary>
    Private Sub calcularHoras()
        Dim total As TimeSpan = TimeSpan.Zero
        Dim dEntrada, dSalida As Date

        For i As Integer = 1 To nTramos()
            ' Both times are parsed because And does not short-circuit. A segment adds to the
            ' total only when its entry and exit both parse, and the tolerance fields never count.
            If leerHora(tramo(i, "HoraE").Text, dEntrada) And leerHora(tramo(i, "HoraS").Text, dSalida) Then
                ' For an entry of 22:00 and an exit of 06:00, the exit moves to the next day and
                ' the segment adds 8 hours.
                If dSalida < dEntrada Then dSalida = dSalida.AddDays(1)
                total += dSalida - dEntrada
            End If
        Next
        ' Int of TotalHours keeps hours beyond a day, so 25.5 hours shows as "25:30". Minutes is
        ' only the 0 to 59 part.
        tbHoras.Text = Format(Int(total.TotalHours), "00") & ":" & Format(total.Minutes, "00")
    End Sub

#End Region

#Region "VALIDACION DE FORMULARIO"

    Private Function validaForm() As Boolean
        Dim dHora As Date

        If tbNombre.Text.Trim = "" Then
            MessageBox.Show(LANG.GetTextoLang("sMsgCampoNombreOblig"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        If tbCodigo.Text.Trim = "" Then
            MessageBox.Show(LANG.GetTextoLang("sMsgCampoCodigoOblig"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        For i As Integer = 1 To nTramos()
            For Each campo As String In camposTramo
                ' Empty fields pass this check. Only filled fields in open segments must parse,
                ' and closed segments are not checked at all.
                If tramo(i, campo).Text.Trim <> "" AndAlso Not leerHora(tramo(i, campo).Text, dHora) Then
                    MessageBox.Show(LANG.GetTextoLang("sMsgHoraIncorrecta"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    tramo(i, campo).Focus()
                    Return False
                End If
            Next
        Next

        Return True
    End Function

#End Region

#Region "EVENTOS"

    Private Sub frmTurnosMod_BAK_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call cargarComboBox()

        ' CARGAMOS EL IDIOMA DEL FORMULARIO
        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)
        lbEntrada.Text = LANG.GetTextoLang("sMsgEntrada")
        lbSalida.Text = LANG.GetTextoLang("sMsgSalida")
        lbHorquillaE.Text = LANG.GetTextoLang("sMsgHorquilla")
        lbHorquillaS.Text = LANG.GetTextoLang("sMsgHorquilla")
        For i As Integer = 1 To 4
            gbTramos.Controls("lbTramo" & i).Text = LANG.GetTextoLang("sMsgTramo") & " " & i
        Next

        ' The group box's children are not in Me.Controls, so they are added to the loop here to
        ' get the same fonts.
        For Each ctrl As Control In Me.Controls.Cast(Of Control).Concat(gbTramos.Controls.Cast(Of Control))
            If TypeOf ctrl Is Label Then ctrl.Font = Constantes.boldTurnosMod
            If TypeOf ctrl Is ctlIng.tbBD Then ctrl.Font = Constantes.regularTurnosMod
        Next

        For i As Integer = 1 To 4
            ' The handlers are attached before the record is shown. This lets the times written by
            ' ShowRegistroBD recompute tbHoras, and Load attaches them only once per form.
            AddHandler tramo(i, "HoraE").TextChanged, AddressOf tbTramo_TextChanged
            AddHandler tramo(i, "HoraS").TextChanged, AddressOf tbTramo_TextChanged
        Next

        Select Case modoForm
            Case BDInterfazLink.Modo.Edicion
                BDInterfazLink.ShowRegistroBD(Me, ObtenerRegistroPorPK(Nothing, myADO.tBDLista.CynoLin), Nothing)
                Me.Text = LANG.GetTextoLang("titTurnosModEdicion")

            Case BDInterfazLink.Modo.Vista
                BDInterfazLink.ShowRegistroBD(Me, ObtenerRegistroPorPK(Nothing, myADO.tBDLista.CynoLin), Nothing)
                ' Solo lectura: Cancelar es el único botón activo.
                BDInterfazLink.ControlesReadOnly(Me, True, Nothing)
                cmbNTramos.Enabled = False
                btCancelar.Enabled = True
                Me.Text = LANG.GetTextoLang("titTurnosModVista")

            Case BDInterfazLink.Modo.Nuevo
                ' Un turno nuevo empieza en blanco: la rejilla de turnos pinta este color.
                tbColor.Text = "255|255|255"
                Me.Text = LANG.GetTextoLang("titTurnosModNuevo")
        End Select

        ' Los turnos especiales no tienen tramos (nTramos 0): el combo abre entonces en 1.
        If cmbNTramos.SelectedIndex = -1 Then cmbNTramos.SelectedIndex = 0
        ' Runs after the record and the default index are set, so the enabled segments and the
        ' total match the loaded segment count.
        Call habilitarTramos()
        Call calcularHoras()
    End Sub

    Private Sub cmbNTramos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNTramos.SelectedIndexChanged
        Call habilitarTramos()
        Call calcularHoras()
    End Sub

    Private Sub tbTramo_TextChanged(sender As Object, e As EventArgs)
        Call calcularHoras()
    End Sub

    Private Sub tbColor_TextChanged(sender As Object, e As EventArgs) Handles tbColor.TextChanged
        ' Color guardado como "R|G|B".
        Dim rgb() As String = tbColor.Text.Split("|"c)
        ' Val reads each part, so "0|128|255" gives that colour. A part outside 0 to 255 makes
        ' Color.FromArgb throw ArgumentException.
        If rgb.Length = 3 Then pnColor.BackColor = Color.FromArgb(Val(rgb(0)), Val(rgb(1)), Val(rgb(2)))
    End Sub

    Private Sub btColor_Click(sender As Object, e As EventArgs) Handles btColor.Click
        Using cd As New ColorDialog
            cd.Color = pnColor.BackColor
            ' Writes the colour in the same "R|G|B" form that tbColor_TextChanged parses, so the
            ' panel updates through that handler.
            If cd.ShowDialog() = DialogResult.OK Then tbColor.Text = cd.Color.R & "|" & cd.Color.G & "|" & cd.Color.B
        End Using
    End Sub

    Private Sub btGuardar_Click(sender As Object, e As EventArgs) Handles btGuardar.Click
        Dim dHora As Date

        If Not validaForm() Then Exit Sub

        ' Horas abiertas en 'HH:MM'; los tramos cerrados y las horas vacías se guardan como NULL.
        For i As Integer = 1 To 4
            For Each campo As String In camposTramo
                If i <= nTramos() AndAlso leerHora(tramo(i, campo).Text, dHora) Then
                    ' Normalises the hour to two digits, so "8:05" is saved as "08:05".
                    tramo(i, campo).Text = dHora.ToString("HH:mm", CultureInfo.InvariantCulture)
                Else
                    tramo(i, campo).Text = "NULL"
                End If
            Next
        Next
        ' Recomputes from the rewritten fields. "NULL" does not parse, so closed or empty segments
        ' add nothing.
        Call calcularHoras()

        ' Only Edicion and Nuevo write to the table. Any other mode saves nothing but still closes
        ' with OK.
        Select Case modoForm
            Case BDInterfazLink.Modo.Edicion
                ActualizarRegistroPorPK(Nothing, myADO.tBDLista.CynoLin)
                MessageBox.Show(LANG.GetTextoLang("sMsgRegAct"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

            Case BDInterfazLink.Modo.Nuevo
                InsertarRegistro(Nothing, myADO.tBDLista.CynoLin)
                MessageBox.Show(LANG.GetTextoLang("sMsgRegAdd"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Select

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btCancelar_Click(sender As Object, e As EventArgs) Handles btCancelar.Click
        ' Closes without setting DialogResult, so a modal caller receives Cancel.
        Me.Close()
    End Sub

#End Region

End Class
