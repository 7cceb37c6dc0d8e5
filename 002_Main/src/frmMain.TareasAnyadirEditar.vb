' Two link-label handlers on the main form act on whichever section is active: the first mostly
' creates records and the second opens existing ones. The user, shift, calendar and device
' branches take their target first from the tree menu's Tag and otherwise from the section's child
' form. They clear that source once read, show a message and stop when neither holds a value, then
' open a modal editor. After the editor closes, the tree for the section is rebuilt and, for most
' sections, the child grid reloads. In the attendance section, action one opens an export dialog
' and action two imports clock records since the last import.
Option Explicit On

Imports Microsoft.Office.Interop
Imports Microsoft.Reporting.WinForms
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Management


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Inicialización TreeView"
#End Region

#Region "Formularios de la aplicación"
#End Region

    ''' <summary>
    ''' Per section, action one opens a new user, an edit of the chosen device, a new shift, a new
    ''' calendar whose level comes from the selection, or the attendance export dialog.
    ''' </summary>
    Private Sub lklbAccion1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lklbAccion1.LinkClicked
        Select Case seccionActiva
            Case Secciones.Usuario
                ' The new-user dialog gets no id. Both the tree and the grid reload afterwards, so
                ' a saved user shows in both.
                Dim f As New frmUsuariosMod(Modo.Nuevo)
                f.ShowDialog()
                SetTreeview(Secciones.Usuario)
                fUsuarios.cargarGrid()
            Case Secciones.Dispositivo
                Dim sNombre As String
                Dim nIdDispositivo As Integer
                ' The tree tag wins over the device form's selection. Clearing it after use means
                ' the next click falls back to the form selection unless the tree sets the tag
                ' again.
                If Not tvMnuIzq.Tag Is Nothing Then
                    ' Device tags read "id|nombre". CInt throws if the first field is not
                    ' numeric.
                    nIdDispositivo = CInt(tvMnuIzq.Tag.ToString().Split("|")(0))
                    ' Example: a tag "12|Entrada" gives id 12 and name "Entrada". The tag needs at
                    ' least one "|", or index 1 raises IndexOutOfRangeException.
                    sNombre = tvMnuIzq.Tag.ToString().Split("|")(1)
                    tvMnuIzq.Tag = Nothing
                ElseIf Not fDispositivo.selectedItem Is Nothing Then
                    ' The device form's selectedItem uses the same "id|nombre" layout. It is
                    ' cleared here so a later click cannot reuse the same selection.
                    nIdDispositivo = CInt(fDispositivo.selectedItem.Split("|")(0))
                    sNombre = fDispositivo.selectedItem.Split("|")(1)
                    fDispositivo.selectedItem = Nothing
                Else
                    MessageBox.Show(LANG.GetTextoLang("sMsgErrorEditar"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ' The device dialog opens in edit mode with the parsed id and name. Only the tree
                ' is rebuilt afterwards; no grid reload follows.
                Dim f As New frmDipositivosMod(Modo.Edicion, CStr(nIdDispositivo), sNombre)
                f.ShowDialog()
                SetTreeview(Secciones.Dispositivo)
            Case Secciones.Turno
                ' With the demo database, creating a shift stops here with an error message before
                ' any dialog opens.
                If ConfigBD.BDDemo = True Then
                    MessageBox.Show("En la demo no se pueden añadir turnos.", Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                Dim f As New frmTurnosMod_BAK(Modo.Nuevo)
                f.ShowDialog()
                SetTreeview(Secciones.Turno)
                fTurnos.cargarGrid()
            Case Secciones.Calendario
                Dim f As frmCalendarioMod = Nothing
                If Not tvMnuIzq.Tag Is Nothing Then
                    ' Only the text before the first "|" is used as the calendar key. Its
                    ' ":"-separated fields pick the level and ids, e.g. "Dept:4:2024" gives owner
                    ' 4, year 2024 and level DEPARTAMENTO.
                    Dim sID As String = tvMnuIzq.Tag.ToString().Split("|")(0)
                    Select Case sID.Split(":")(0)
                        ' "Anyo:year" is the general calendar, so the owner id is -1 and the level
                        ' is EMPRESA.
                        Case "Anyo"
                            f = New frmCalendarioMod(Modo.Nuevo, -1, Convert.ToInt32(sID.Split(":")(1)), Departamentos.Nivel.EMPRESA)
                        ' "Dept:depId:year" is a department calendar.
                        Case "Dept"
                            f = New frmCalendarioMod(Modo.Nuevo, Convert.ToInt32(sID.Split(":")(1)), Convert.ToInt32(sID.Split(":")(2)), Departamentos.Nivel.DEPARTAMENTO)
                        ' "User:userId:...:year" takes the year from index 3, not index 2.
                        Case "User"
                            f = New frmCalendarioMod(Modo.Nuevo, Convert.ToInt32(sID.Split(":")(1)), Convert.ToInt32(sID.Split(":")(3)), Departamentos.Nivel.USUARIO)
                        ' The root, as in the tree menu's add: the company calendar of the current year.
                        Case LANG.GetTextoLang("tndCalendario")
                            f = New frmCalendarioMod(Modo.Nuevo, -1, Now.Year, Departamentos.Nivel.EMPRESA)
                    End Select
                    ' The tree tag is cleared once read, so the next click does not reuse it.
                    tvMnuIzq.Tag = Nothing
                ElseIf Not fCalendario.dgvCalendario.Tag Is Nothing Then
                    ' The grid tag is read as "owner|year|level", where level "0" is the company,
                    ' "1" a department and "2" a user. Example: "7|2023|2" opens a user calendar
                    ' for owner 7 and year 2023. For level "0" the owner field is ignored and -1
                    ' is passed.
                    Select Case fCalendario.dgvCalendario.Tag.ToString().Split("|")(2)
                        Case "0"
                            f = New frmCalendarioMod(Modo.Nuevo, -1, Convert.ToInt32(fCalendario.dgvCalendario.Tag.ToString().Split("|")(1)), Departamentos.Nivel.EMPRESA)
                        Case "1"
                            f = New frmCalendarioMod(Modo.Nuevo, Convert.ToInt32(fCalendario.dgvCalendario.Tag.ToString().Split("|")(0)), Convert.ToInt32(fCalendario.dgvCalendario.Tag.ToString().Split("|")(1)), Departamentos.Nivel.DEPARTAMENTO)
                        Case "2"
                            f = New frmCalendarioMod(Modo.Nuevo, Convert.ToInt32(fCalendario.dgvCalendario.Tag.ToString().Split("|")(0)), Convert.ToInt32(fCalendario.dgvCalendario.Tag.ToString().Split("|")(1)), Departamentos.Nivel.USUARIO)
                    End Select
                Else
                    MessageBox.Show(LANG.GetTextoLang("sMsgErrorAdd"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                f.ShowDialog()
                SetTreeview(Secciones.Calendario)
                ' The calendar grid reloads for the current year with -1 in both remaining
                ' arguments, whatever year the new calendar was for.
                fCalendario.cargarGrid(Now.Year, -1, -1)
            Case Secciones.ControlPresencia
                ' The export dialog gets a table name and a localized title. The cursor is set
                ' back to default once the dialog closes.
                Dim f As New frmExport("TB_EVENT_LOG_D2", LANG.GetTextoLang("titMarcajes"))
                f.ShowDialog()
                Me.Cursor = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' Action two opens the chosen user, shift or calendar in view or edit mode depending on role
    ''' and configuration. In the attendance section it imports clock records instead.
    ''' </summary>
    Private Sub lklbAccion2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lklbAccion2.LinkClicked
        Select Case seccionActiva
            Case Secciones.Usuario
                Dim sId As String
                If Not tvMnuIzq.Tag Is Nothing Then
                    ' Only the first "|" field, the id, is needed here. The same tree-first order
                    ' and clearing apply as in action one.
                    sId = tvMnuIzq.Tag.ToString().Split("|")(0)
                    tvMnuIzq.Tag = Nothing
                ElseIf Not fUsuarios.selectedItem Is Nothing Then
                    sId = fUsuarios.selectedItem.Split("|")(0)
                    fUsuarios.selectedItem = Nothing
                Else
                    MessageBox.Show(LANG.GetTextoLang("sMsgErrorEditar"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                Dim f As frmUsuariosMod
                ' The gestor always gets read-only view mode. Other roles edit unless a later
                ' condition forces view mode.
                Select Case Aplicacion.Rol
                    Case roles.gestor
                        f = New frmUsuariosMod(Modo.Vista, sId)
                    Case Else
                        ' For any role other than gestor, the Suprema input configuration always
                        ' forces view mode. The demo database forces view mode only when the
                        ' chosen user is a demo user, checked through ObtenerSUserId.
                        If ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema Then
                            f = New frmUsuariosMod(Modo.Vista, sId)
                        ElseIf ConfigBD.BDDemo = True AndAlso Usuarios.EsUsuarioDemo(Usuarios.ObtenerSUserId(sId)) = True Then
                            f = New frmUsuariosMod(Modo.Vista, sId)
                        Else
                            f = New frmUsuariosMod(Modo.Edicion, sId)
                        End If
                End Select
                ' The main form shows the wait cursor while the modal dialog is open and resets it
                ' once the dialog closes.
                Me.Cursor = Cursors.WaitCursor
                f.ShowDialog()
                Me.Cursor = Cursors.Default
                ' Users and shifts reload the grid and the tree whatever the dialog returned,
                ' unlike the calendar branch below.
                fUsuarios.cargarGrid()
                SetTreeview(Secciones.Usuario)
            Case Secciones.Turno
                Dim sId As String
                If Not tvMnuIzq.Tag Is Nothing Then
                    sId = tvMnuIzq.Tag.ToString().Split("|")(0)
                    tvMnuIzq.Tag = Nothing
                ElseIf Not fTurnos.selectedItem Is Nothing Then
                    sId = fTurnos.selectedItem.Split("|")(0)
                    fTurnos.selectedItem = Nothing
                Else
                    MessageBox.Show(LANG.GetTextoLang("sMsgErrorEditar"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                Dim f As frmTurnosMod_BAK
                Select Case Aplicacion.Rol
                    Case roles.gestor
                        f = New frmTurnosMod_BAK(Modo.Vista, sId)
                    Case Else
                        ' Unlike users, a shift always opens in view mode under the demo database,
                        ' not only for demo records.
                        If ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema Then
                            f = New frmTurnosMod_BAK(Modo.Vista, sId)
                        ElseIf ConfigBD.BDDemo = True Then
                            f = New frmTurnosMod_BAK(Modo.Vista, sId)
                        Else
                            f = New frmTurnosMod_BAK(Modo.Edicion, sId)
                        End If
                End Select
                Me.Cursor = Cursors.WaitCursor
                f.ShowDialog()
                Me.Cursor = Cursors.Default
                fTurnos.cargarGrid()
                SetTreeview(Secciones.Turno)
            Case Secciones.Calendario
                Dim f As frmCalendarioMod = Nothing
                If Not tvMnuIzq.Tag Is Nothing Then
                    Dim sID As String = tvMnuIzq.Tag.ToString().Split("|")(0)
                    ' Each calendar level opens in view mode for gestor and in edit mode for every
                    ' other role. The Suprema and demo checks used for users and shifts play no
                    ' part here.
                    Select Case sID.Split(":")(0)
                        Case "Anyo"
                            Select Case Aplicacion.Rol
                                Case roles.gestor
                                    f = New frmCalendarioMod(Modo.Vista, -1, Convert.ToInt32(sID.Split(":")(1)), Departamentos.Nivel.EMPRESA)
                                Case Else
                                    f = New frmCalendarioMod(Modo.Edicion, -1, Convert.ToInt32(sID.Split(":")(1)), Departamentos.Nivel.EMPRESA)
                            End Select
                        Case "Dept"
                            Dim idDep As Integer
                            idDep = Convert.ToInt32(sID.Split(":")(1))
                            Select Case Aplicacion.Rol
                                Case roles.gestor
                                    f = New frmCalendarioMod(Modo.Vista, idDep, Convert.ToInt32(sID.Split(":")(2)), Departamentos.Nivel.DEPARTAMENTO)
                                Case Else
                                    f = New frmCalendarioMod(Modo.Edicion, idDep, Convert.ToInt32(sID.Split(":")(2)), Departamentos.Nivel.DEPARTAMENTO)
                            End Select

                        Case "User"
                            Dim idUser As Integer
                            idUser = Convert.ToInt32(sID.Split(":")(1))
                            Select Case Aplicacion.Rol
                                Case roles.gestor
                                    f = New frmCalendarioMod(Modo.Vista, idUser, Convert.ToInt32(sID.Split(":")(3)), Departamentos.Nivel.USUARIO)
                                Case Else
                                    f = New frmCalendarioMod(Modo.Edicion, idUser, Convert.ToInt32(sID.Split(":")(3)), Departamentos.Nivel.USUARIO)
                            End Select
                    End Select
                    tvMnuIzq.Tag = Nothing
                ElseIf Not fCalendario.dgvCalendario.Tag Is Nothing Then
                    Dim idAnyo As Integer
                    Dim idDep As Integer, idUser As Integer
                    ' The year is parsed once, before the level switch. The owner field is parsed
                    ' only for levels "1" and "2", since the company level passes -1.
                    idAnyo = CInt(fCalendario.dgvCalendario.Tag.ToString().Split("|")(1))
                    Select Case fCalendario.dgvCalendario.Tag.ToString().Split("|")(2)
                        Case "0"
                            Select Case Aplicacion.Rol
                                Case roles.gestor
                                    f = New frmCalendarioMod(Modo.Vista, -1, idAnyo, Departamentos.Nivel.EMPRESA)
                                Case Else
                                    f = New frmCalendarioMod(Modo.Edicion, -1, idAnyo, Departamentos.Nivel.EMPRESA)
                            End Select

                        Case "1"
                            idDep = CInt(fCalendario.dgvCalendario.Tag.ToString().Split("|")(0))
                            Select Case Aplicacion.Rol
                                Case roles.gestor
                                    f = New frmCalendarioMod(Modo.Vista, idDep, idAnyo, Departamentos.Nivel.DEPARTAMENTO)
                                Case Else
                                    f = New frmCalendarioMod(Modo.Edicion, idDep, idAnyo, Departamentos.Nivel.DEPARTAMENTO)
                            End Select

                        Case "2"
                            idUser = CInt(fCalendario.dgvCalendario.Tag.ToString().Split("|")(0))
                            Select Case Aplicacion.Rol
                                Case roles.gestor
                                    f = New frmCalendarioMod(Modo.Vista, idUser, idAnyo, Departamentos.Nivel.USUARIO)
                                Case Else
                                    f = New frmCalendarioMod(Modo.Edicion, idUser, idAnyo, Departamentos.Nivel.USUARIO)
                            End Select
                    End Select
                Else
                    MessageBox.Show(LANG.GetTextoLang("sMsgErrorEditar"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                Me.Cursor = Cursors.WaitCursor
                f.ShowDialog()
                Me.Cursor = Cursors.Default
                ' A cancelled dialog skips the refresh. After a save, the grid reloads the year
                ' held in the grid tag, or the current year while the grid holds none.
                If f.DialogResult <> DialogResult.Cancel Then
                    SetTreeview(Secciones.Calendario)
                    fCalendario.cargarGrid(If(fCalendario.dgvCalendario.Tag Is Nothing, Now.Year, CInt(fCalendario.dgvCalendario.Tag.ToString().Split("|")(1))), -1, -1)
                End If
            Case Secciones.ControlPresencia
                ' The import window runs from the stored last import date up to now. Example: a
                ' last import at 08:00 and a click at 10:30 import the marks between those times.
                Dim startDate As Date = Config.FechaUltimaImportacion
                Dim endDate As Date = Date.Now
                ControlPresencia.ImportarMarcajes(startDate, endDate)
                ' The end date is stored only after ImportarMarcajes returns. If it throws, the
                ' stored date stays as it was and the next click covers the same window again.
                Config.FechaUltimaImportacion = endDate
                fControlPresencia.cargarGrid()
                ' The success message follows whenever the import call returns normally, after the
                ' grid has reloaded.
                MessageBox.Show("Importación finalizada con éxito", Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

End Class
