Option Explicit On

Imports Microsoft.Office.Interop
Imports Microsoft.Reporting.WinForms
Imports System.Windows.Forms
Imports ctlIng.My.Resources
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
    ''' First action link: add a user, shift or calendar, edit a device, or export clock-ins,
    ''' depending on the active section.
    ''' </summary>
    Private Sub lklbAccion1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lklbAccion1.LinkClicked
        Select Case seccionActiva
            Case 0
                Dim f As New frmUsuariosMod(Modo.Nuevo)
                f.ShowDialog()
                SetTreeview(0)
                fUsuarios.cargarGrid()
            Case 1
                Dim sId As String
                Dim nroControlador As Integer
                ' A node chosen in the tree wins over a row chosen in the section grid. The tag is
                ' cleared once read, so a later click goes back to the grid selection.
                If Not tvMnuIzq.Tag Is Nothing Then
                    ' Device tags read "controller|id". CInt throws if the first field is not
                    ' numeric.
                    nroControlador = CInt(tvMnuIzq.Tag.ToString().Split("|")(0))
                    sId = tvMnuIzq.Tag.ToString().Split("|")(1)
                    tvMnuIzq.Tag = Nothing
                ElseIf Not fDispositivo.selectedItem Is Nothing Then
                    nroControlador = CInt(fDispositivo.selectedItem.Split("|")(0))
                    sId = fDispositivo.selectedItem.Split("|")(1)
                    fDispositivo.selectedItem = Nothing
                Else
                    MessageBox.Show(LANG.GetTextoLang("sMsgErrorEditar"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                Dim f As New frmDipositivosMod(Modo.Edicion, CStr(nroControlador), sId)
                f.ShowDialog()
                SetTreeview(1)
            Case 2
                ' Adding shifts is refused outright on the demo database.
                If ConfigBD.BDDemo = True Then
                    MessageBox.Show("En la demo no se pueden añadir turnos.", Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                Dim f As New frmTurnosMod_BAK(Modo.Nuevo)
                f.ShowDialog()
                SetTreeview(2)
                fTurnos.cargarGrid()
            Case 3
                Dim f As frmCalendarioMod = Nothing
                If Not tvMnuIzq.Tag Is Nothing Then
                    ' Only the first "|" field of the tree tag is used. It holds a ":"-separated
                    ' key whose first part names the level.
                    Dim sID As String = tvMnuIzq.Tag.ToString().Split("|")(0)
                    Select Case sID.ToString.Split(":")(0)
                        ' "Anyo:year" is the general calendar, so the owner id is -1 and the level
                        ' argument is 0.
                        Case "Anyo"
                            f = New frmCalendarioMod(Modo.Nuevo, CStr(-1), CStr(Convert.ToInt32(sID.ToString.Split(":")(1))), CStr(0))
                        ' "Dept:depId:year" is a department calendar at level 1.
                        Case "Dept"
                            f = New frmCalendarioMod(Modo.Nuevo, CStr(Convert.ToInt32(sID.ToString.Split(":")(1))), CStr(Convert.ToInt32(sID.ToString.Split(":")(2))), CStr(1))
                        ' "User:userId:...:year" takes the year from index 3, not index 2, and is
                        ' level 2.
                        Case "User"
                            f = New frmCalendarioMod(Modo.Nuevo, CStr(Convert.ToInt32(sID.ToString.Split(":")(1))), CStr(Convert.ToInt32(sID.ToString.Split(":")(3))), CStr(2))
                        ' The root, as in the tree menu's add: the company calendar of the current year.
                        Case LANG.GetTextoLang("tndCalendario")
                            f = New frmCalendarioMod(Modo.Nuevo, CStr(-1), CStr(Now.Year), CStr(0))
                    End Select
                    tvMnuIzq.Tag = Nothing
                ElseIf Not fCalendario.dgvCalendario.Tag Is Nothing Then
                    ' Grid tags read "ownerId|year|level", and the level is the same 0/1/2 that is
                    ' passed to frmCalendarioMod.
                    Select Case fCalendario.dgvCalendario.Tag.ToString().Split("|")(2)
                        Case "0"
                            f = New frmCalendarioMod(Modo.Nuevo, CStr(-1), CStr(Convert.ToInt32(fCalendario.dgvCalendario.Tag.ToString().Split("|")(1))), CStr(0))
                        Case "1"
                            f = New frmCalendarioMod(Modo.Nuevo, CStr(Convert.ToInt32(fCalendario.dgvCalendario.Tag.ToString().Split("|")(0))), CStr(Convert.ToInt32(fCalendario.dgvCalendario.Tag.ToString().Split("|")(1))), CStr(1))
                        Case "2"
                            f = New frmCalendarioMod(Modo.Nuevo, CStr(Convert.ToInt32(fCalendario.dgvCalendario.Tag.ToString().Split("|")(0))), CStr(Convert.ToInt32(fCalendario.dgvCalendario.Tag.ToString().Split("|")(1))), CStr(2))
                    End Select
                Else
                    MessageBox.Show(LANG.GetTextoLang("sMsgErrorAdd"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                f.ShowDialog()
                SetTreeview(3)
                ' The calendar grid is reloaded for the current year, whatever year the new
                ' calendar was added for.
                fCalendario.cargarGrid(Now.Year, -1, -1)
            Case 4
                Dim f As New frmExport("TB_EVENT_LOG_D2", LANG.GetTextoLang("titMarcajes"))
                f.ShowDialog()
                ' The cursor is reset here because the export dialog may have left it changed.
                Me.Cursor = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' Second action link: open the selected user, shift or calendar, or import clock-ins. Section
    ''' 1 (devices) has no branch here.
    ''' </summary>
    Private Sub lklbAccion2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lklbAccion2.LinkClicked
        Select Case seccionActiva
            Case 0
                Dim sId As String
                If Not tvMnuIzq.Tag Is Nothing Then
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
                ' Role 3 always gets read-only view mode. Other roles edit unless a later
                ' condition forces view mode.
                Select Case Aplicacion.Rol
                    Case 3
                        f = New frmUsuariosMod(Modo.Vista, sId)
                    Case Else
                        ' With Suprema input configured, users open read-only for every role.
                        If ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema Then
                            f = New frmUsuariosMod(Modo.Vista, sId)
                        ElseIf ConfigBD.BDDemo = True AndAlso Usuarios.EsUsuarioDemo(Usuarios.ObtenerSUserId(sId)) = True Then
                            f = New frmUsuariosMod(Modo.Vista, sId)
                        Else
                            f = New frmUsuariosMod(Modo.Edicion, sId)
                        End If
                End Select
                ' The wait cursor covers the dialog's loading time and is put back once ShowDialog
                ' returns.
                Me.Cursor = Cursors.WaitCursor
                f.ShowDialog()
                Me.Cursor = Cursors.Default
                fUsuarios.cargarGrid()
                SetTreeview(0)
            Case 2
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
                    Case 3
                        f = New frmTurnosMod_BAK(Modo.Vista, sId)
                    Case Else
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
                SetTreeview(2)
            Case 3
                Dim f As frmCalendarioMod = Nothing
                If Not tvMnuIzq.Tag Is Nothing Then
                    Dim sID As String = tvMnuIzq.Tag.ToString().Split("|")(0)
                    Select Case sID.ToString.Split(":")(0)
                        Case "Anyo"
                            Select Case Aplicacion.Rol
                                Case 3
                                    f = New frmCalendarioMod(Modo.Vista, CStr(-1), CStr(Convert.ToInt32(sID.ToString.Split(":")(1))), CStr(0))
                                Case Else
                                    f = New frmCalendarioMod(Modo.Edicion, CStr(-1), CStr(Convert.ToInt32(sID.ToString.Split(":")(1))), CStr(0))
                            End Select
                        Case "Dept"
                            Dim nullDepId As Integer
                            ' The department id is the second ":" field and the year is the third.
                            nullDepId = Convert.ToInt32(sID.ToString.Split(":")(1))
                            Select Case Aplicacion.Rol
                                Case 3
                                    f = New frmCalendarioMod(Modo.Vista, CStr(nullDepId), CStr(Convert.ToInt32(sID.ToString.Split(":")(2))), CStr(1))
                                Case Else
                                    f = New frmCalendarioMod(Modo.Edicion, CStr(nullDepId), CStr(Convert.ToInt32(sID.ToString.Split(":")(2))), CStr(1))
                            End Select

                        Case "User"
                            Dim nullUserId As Integer
                            ' The user id is the second ":" field, and the year comes from index
                            ' 3.
                            nullUserId = Convert.ToInt32(sID.ToString.Split(":")(1))
                            Select Case Aplicacion.Rol
                                Case 3
                                    f = New frmCalendarioMod(Modo.Vista, CStr(nullUserId), CStr(Convert.ToInt32(sID.ToString.Split(":")(3))), CStr(2))
                                Case Else
                                    f = New frmCalendarioMod(Modo.Edicion, CStr(nullUserId), CStr(Convert.ToInt32(sID.ToString.Split(":")(3))), CStr(2))
                            End Select
                    End Select
                    tvMnuIzq.Tag = Nothing
                ElseIf Not fCalendario.dgvCalendario.Tag Is Nothing Then
                    Dim idAnyo As Integer
                    Dim idDep As Integer, idUser As Integer
                    ' The year (field 1 of the grid tag) is needed for every level. The owner id
                    ' in field 0 is read only for levels 1 and 2.
                    idAnyo = CInt(fCalendario.dgvCalendario.Tag.ToString().Split("|")(1))
                    Select Case fCalendario.dgvCalendario.Tag.ToString().Split("|")(2)
                        Case "0"
                            Select Case Aplicacion.Rol
                                Case 3
                                    f = New frmCalendarioMod(Modo.Vista, CStr(-1), CStr(idAnyo), CStr(0))
                                Case Else
                                    f = New frmCalendarioMod(Modo.Edicion, CStr(-1), CStr(idAnyo), CStr(0))
                            End Select

                        Case "1"
                            idDep = CInt(fCalendario.dgvCalendario.Tag.ToString().Split("|")(0))
                            Select Case Aplicacion.Rol
                                Case 3
                                    f = New frmCalendarioMod(Modo.Vista, CStr(idDep), CStr(idAnyo), CStr(1))
                                Case Else
                                    f = New frmCalendarioMod(Modo.Edicion, CStr(idDep), CStr(idAnyo), CStr(1))
                            End Select

                        Case "2"
                            idUser = CInt(fCalendario.dgvCalendario.Tag.ToString().Split("|")(0))
                            Select Case Aplicacion.Rol
                                Case 3
                                    f = New frmCalendarioMod(Modo.Vista, CStr(idUser), CStr(idAnyo), CStr(2))
                                Case Else
                                    f = New frmCalendarioMod(Modo.Edicion, CStr(idUser), CStr(idAnyo), CStr(2))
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
                    SetTreeview(3)
                    fCalendario.cargarGrid(If(fCalendario.dgvCalendario.Tag Is Nothing, Now.Year, CInt(fCalendario.dgvCalendario.Tag.ToString().Split("|")(1))), -1, -1)
                End If
            Case 4
                ' Each import covers the time from the previous import up to now, so repeated
                ' clicks fetch only newer clock-ins.
                Dim startDate As Date = Config.FechaUltimaImportacion
                ' The end time is fixed before importing, so the next window starts exactly where
                ' this one ended.
                Dim endDate As Date = Date.Now
                ControlPresencia.ImportarMarcajes(startDate, endDate)
                ' The last-import date moves forward only after ImportarMarcajes returns. If it
                ' throws, the same range is fetched again next time.
                Config.FechaUltimaImportacion = endDate
                fControlPresencia.cargarGrid()
                MessageBox.Show("Importación finalizada con éxito", Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

End Class
