Imports Microsoft.Office.Interop

''' <summary>
''' Informe del calendario anual de los empleados: un libro por empleado, de la plantilla
''' Plantillas\PlantillaCalendarioEmpleado.xls (hoja 1 el turno de cada día, hoja 2 sus horas), guardado
''' en InformesExcel y, si se pide, enviado por correo al empleado con copia oculta al remitente.
''' </summary>
Public Class frmCalendariosRpt

    ''' <summary>
    ''' Nivel de los calendarios del informe (Departamentos.Nivel.USUARIO).
    ''' </summary>
    Private nivel As Integer

    Public Sub New(ByVal nNivel As Integer)
        InitializeComponent()
        nivel = nNivel
    End Sub

#Region "FUNCIONES"

    Private Sub cargarUsuarios()
        Dim sDeptId As String = CStr(cmbDepartamento.SelectedValue)

        ' cargarUsuariosDepartamento toma "0" por todos.
        If sDeptId = "-1" Then sDeptId = "0"
        clbUsuarios.DataSource = Departamentos.cargarUsuariosDepartamento(sDeptId)
        clbUsuarios.DisplayMember = "sUserName"
        clbUsuarios.ValueMember = "nUserIdn"
    End Sub

    ''' <summary>
    ''' Escribe el calendario del empleado en la plantilla y la guarda; devuelve el fichero, "" si el
    ''' empleado no tiene calendario ese año.
    ''' </summary>
    Public Function crearInforme(ByVal anyo As Integer, ByVal nUserIdn As Integer, ByVal sNombre As String) As String
        Dim dtCalendario As DataTable = Calendarios.cargarCalendarioUserPorPK(anyo, nUserIdn)
        If dtCalendario.Rows.Count = 0 Then Return ""

        Dim dtTurnos As DataTable = Turnos.CargarGridTurnosCalendario(anyo, nivel, 0, nUserIdn)
        Dim dias() As String = dtCalendario.Rows(0)("CadLab").ToString.Split(";"c)
        Dim xlApp As New Excel.ApplicationClass
        Dim xlLibro As Excel.Workbook
        Dim xlTurnos, xlHoras As Excel.Worksheet
        Dim sFichero As String

        xlApp.DisplayAlerts = False
        xlLibro = xlApp.Workbooks.Open(Aplicacion.CarpetaEjecutable & "\Plantillas\PlantillaCalendarioEmpleado.xls")
        xlTurnos = xlLibro.Worksheets(1)
        xlHoras = xlLibro.Worksheets(2)

        For Each xlHoja As Excel.Worksheet In {xlTurnos, xlHoras}
            xlHoja.Range("B1").Value = anyo
            xlHoja.Range("B2").Value = sNombre
        Next

        ' Fila 4 enero ... fila 15 diciembre; columna B día 1 ... columna AF día 31.
        For i As Integer = 0 To dias.Length - 1
            Dim fecha As Date = New Date(anyo, 1, 1).AddDays(i)
            Dim turno As DataRow = dtTurnos.Select("idTurno = " & dias(i))(0)
            xlTurnos.Cells(fecha.Month + 3, fecha.Day + 1).Value = turno("codigo")
            xlHoras.Cells(fecha.Month + 3, fecha.Day + 1).Value = turno("horas")
        Next

        xlTurnos.Range("A17").Value = LANG.GetTextoLang("gvcDiasVac")
        xlTurnos.Range("B17").Value = dtCalendario.Rows(0)("nDiasVac")
        xlTurnos.Range("A18").Value = LANG.GetTextoLang("gvcDiasVacDisfrutadas")
        xlTurnos.Range("B18").Value = dtCalendario.Rows(0)("nDiasVacDisfrutadas")
        xlTurnos.Range("A19").Value = LANG.GetTextoLang("gvcDiasVacPendientes")
        xlTurnos.Range("B19").Value = dtCalendario.Rows(0)("nDiasVacPendientes")

        ' La hoja 3 es el horario de turnos (frmMain.crearHorarioTurnos).
        xlApp.Sheets(3).Delete()

        sFichero = Aplicacion.CarpetaEjecutable & "/InformesExcel/Calendario " & tools.reemplazaCaracteresNoValidos(sNombre) & " - " & anyo
        xlLibro.SaveAs(sFichero)
        xlLibro.Close()

        Return sFichero & ".xls"
    End Function

    ''' <summary>
    ''' Envía el libro al correo del empleado con la plantilla de MailPlantillaCalendario; devuelve "" o el error.
    ''' </summary>
    Private Function enviarInforme(ByVal nUserIdn As Integer, ByVal sFichero As String) As String
        Dim sEmail As String = tools.NZ(Usuarios.cargarMailUsuarioPorPK(nUserIdn).Rows(0)("sEmail")).ToString
        Dim dtPlantilla As DataTable
        Dim sRemitente As String

        If sEmail = "" Then Return LANG.GetTextoLang("sMsgMailInvalido")

        dtPlantilla = MailTemplate.cargarMailTemplate()
        sRemitente = mail.cargarConfigCorreo().Rows(0)("email").ToString

        If mail.enviarMail(sRemitente, sEmail, dtPlantilla.Rows(0)("asunto").ToString,
                           dtPlantilla.Rows(0)("cuerpo").ToString & "<br/><br/>" & dtPlantilla.Rows(0)("pie").ToString,
                           sFichero, True) Then
            Return ""
        End If
        Return mail.sMessage
    End Function

#End Region

#Region "EVENTOS"

    Private Sub frmCalendariosRpt_Load(sender As Object, e As EventArgs) Handles Me.Load
        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)
        Me.Text = LANG.GetTextoLang("titCalendariosRpt")

        cmbAnyo.DataSource = Calendarios.CargarCalendarioGeneral()
        cmbAnyo.DisplayMember = "Anyo"
        cmbAnyo.ValueMember = "Anyo"

        cmbDepartamento.DataSource = Departamentos.CargarDeptCombo()
        cmbDepartamento.DisplayMember = "sDept"
        cmbDepartamento.ValueMember = "nDeptId"
        cargarUsuarios()
        AddHandler cmbDepartamento.SelectedIndexChanged, Sub() cargarUsuarios()
    End Sub

    Private Sub btGenerar_Click(sender As Object, e As EventArgs) Handles btGenerar.Click
        Dim aAvisos As New List(Of String)

        If cmbAnyo.SelectedValue Is Nothing Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        For Each fila As DataRowView In clbUsuarios.CheckedItems
            Dim sFichero As String = crearInforme(cmbAnyo.SelectedValue, fila("nUserIdn"), fila("sUserName").ToString)

            If sFichero = "" Then
                aAvisos.Add(fila("sUserName") & ": " & LANG.GetTextoLang("sMsgSinCalendario"))
            ElseIf chkEnviarMail.Checked Then
                Dim sError As String = enviarInforme(fila("nUserIdn"), sFichero)
                If sError <> "" Then aAvisos.Add(fila("sUserName") & ": " & sError)
            End If
        Next
        Me.Cursor = Cursors.Default

        aAvisos.Insert(0, LANG.GetTextoLang("sMsgInformeCreado"))
        MessageBox.Show(String.Join(vbCrLf, aAvisos), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub btCancelar_Click(sender As Object, e As EventArgs) Handles btCancelar.Click
        Me.Close()
    End Sub

#End Region

End Class
