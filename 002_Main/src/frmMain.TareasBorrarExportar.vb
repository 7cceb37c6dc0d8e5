' Runs the delete, export, import and icon-refresh actions of the main form's task panel for the
' Usuario, Turno and Calendario sections, branching each time on seccionActiva. Deleting takes the
' selected record from the treeview Tag first, or else from the active section's subform
' selection. It asks for confirmation, deletes through an edit-mode maintenance form that is never
' shown, and then reloads the treeview and grid. habilitarLinkLabels and deshabilitarLinkLabels
' switch all five link labels and picture boxes together. Switching a picture box fires its
' EnabledChanged handler, which picks an image from seccionActiva, so the section should be set
' before the panel is toggled.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the selected item of the active section. Selections use the form "id|name", so a Tag
    ''' of "12|Ana" gives id "12" and nombre "Ana". In the Usuario and Turno branches the source
    ''' that was used is cleared, so a later click cannot act on the same item again.
    ''' </summary>
    Private Sub lklbAccion3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lklbAccion3.LinkClicked

        Dim id As String
        Dim nombre As String
        Dim idGrav As String
        Dim nombreGrav As String
        Dim dt As DataTable
        Dim fCalMtoGrav As frmCalendarioMod
        Dim fTurnosMtoGrav As frmTurnosMod_BAK
        Dim fUsuariosMtoGrav As frmUsuariosMod
        Dim nivel As String

        Select Case seccionActiva
            Case Is = Secciones.Usuario
                If tvMnuIzq.Tag IsNot Nothing Then
                    ' The Tag must contain at least one "|"; with no separator, index 1 of the
                    ' split throws.
                    nombre = tvMnuIzq.Tag.ToString.Split("|")(1)
                    id = tvMnuIzq.Tag.ToString.Split("|")(0)
                    tvMnuIzq.Tag = Nothing
                ElseIf fUsuarios.selectedItem IsNot Nothing Then
                    nombre = fUsuarios.selectedItem.Split("|")(1)
                    id = fUsuarios.selectedItem.Split("|")(0)
                    fUsuarios.selectedItem = Nothing
                Else
                    MsgBox(LANG.GetTextoLang("sMsgErrorBorrar"), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

                ' In the demo database, demo users are blocked from deletion. The check converts
                ' the id with Usuarios.ObtenerSUserId before asking Usuarios.EsUsuarioDemo.
                If ConfigBD.BDDemo AndAlso Usuarios.EsUsuarioDemo(Usuarios.ObtenerSUserId(id)) Then
                    MessageBox.Show("El usuario " & nombre & " es un usuario especial de la demo online y no se puede eliminar.", Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                ' The form is only a carrier for BorrarRegistroPorPK and is never displayed.
                fUsuariosMtoGrav = New frmUsuariosMod(Modo.Edicion)
                If MessageBox.Show(LANG.GetTextoLang("sMsgBorrar") & " " & nombre & "?", Aplicacion.APPName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    fUsuariosMtoGrav.BorrarRegistroPorPK(id, Nothing, myADO.tBDLista.CynoLin)
                End If

                ' The tree and grid are reloaded whether the user answered Yes or No.
                SetTreeview(Secciones.Usuario)
                fUsuarios.cargarGrid()
            Case Is = Secciones.Turno
                If tvMnuIzq.Tag IsNot Nothing Then
                    nombre = tvMnuIzq.Tag.ToString.Split("|")(1)
                    id = tvMnuIzq.Tag.ToString.Split("|")(0)
                    tvMnuIzq.Tag = Nothing
                ElseIf fTurnos.selectedItem IsNot Nothing Then
                    nombre = fTurnos.selectedItem.Split("|")(1)
                    id = fTurnos.selectedItem.Split("|")(0)
                    fTurnos.selectedItem = Nothing
                Else
                    MessageBox.Show(LANG.GetTextoLang("sMsgErrorBorrar"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' In the demo, every shift deletion is refused. By this point the selection has
                ' already been cleared.
                If ConfigBD.BDDemo Then
                    MessageBox.Show("En la demo no se pueden borrar turnos.", Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                fTurnosMtoGrav = New frmTurnosMod_BAK(Modo.Edicion)
                ' Turnos.puedoBorrarTurno decides whether the shift may be removed, so CInt(id)
                ' needs a numeric id. When it refuses, an informational message is shown and
                ' nothing is deleted.
                If Turnos.puedoBorrarTurno(CInt(id)) Then
                    If MessageBox.Show(LANG.GetTextoLang("sMsgBorrar") & " " & nombre & "?", Aplicacion.APPName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        fTurnosMtoGrav.BorrarRegistroPorPK(id, Nothing, myADO.tBDLista.CynoLin)
                    End If
                Else
                    MessageBox.Show(LANG.GetTextoLang("sMsgNoBorrarTurno"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                SetTreeview(Secciones.Turno)
                fTurnos.cargarGrid()
            ' Calendario branch. It resolves id, nivel and, for levels 1 and 2, idGrav (the
            ' department or user key), either from the tree or from the calendar grid. Unlike the
            ' other sections, the tree Tag is not cleared here.
            Case Is = Secciones.Calendario
                If tvMnuIzq.Tag IsNot Nothing Then
                    nombre = tvMnuIzq.Tag.ToString.Split("|")(1)
                    idGrav = tvMnuIzq.Tag.ToString.Split("|")(0)

                    ' The id part of the tree Tag is colon-separated. "Anyo:9" gives id 9 and
                    ' nivel "0". "Dept:5:9" gives the name of department 5 plus " 9", id 9, idGrav
                    ' 5 and nivel "1". "User:3:x:9" uses fields 1 and 3, giving user 3's name plus
                    ' " 9", id 9, idGrav 3 and nivel "2".
                    Select Case idGrav.Split(":")(0)
                        Case Is = "Anyo"
                            nombre = idGrav.Split(":")(1)
                            id = Convert.ToInt32(idGrav.Split(":")(1))
                            nivel = "0"
                        Case Is = "Dept"
                            dt = Departamentos.CargarNombrePorPK(CStr(Convert.ToInt32(idGrav.Split(":")(1))))
                            nombreGrav = dt.Rows(0).Item(0)
                            nombre = nombreGrav & " " & idGrav.Split(":")(2)
                            id = Convert.ToInt32(idGrav.Split(":")(2))
                            ' idGrav is overwritten with the department key only after the other
                            ' fields have been read from it.
                            idGrav = Convert.ToInt32(idGrav.Split(":")(1))
                            nivel = "1"
                        Case Is = "User"
                            dt = Usuarios.CargarNombreUsuarioPorPK(CStr(Convert.ToInt32(idGrav.Split(":")(1))))
                            nombreGrav = dt.Rows(0).Item(0)
                            nombre = nombreGrav & " " & idGrav.Split(":")(3)
                            id = Convert.ToInt32(idGrav.Split(":")(3))
                            idGrav = Convert.ToInt32(idGrav.Split(":")(1))
                            nivel = "2"
                    End Select
                Else
                    ' The grid Tag has the form "owner|id|nivel". For "5|9|1", the name of
                    ' department 5 plus " 9" is shown, with id "9" and idGrav "5". For nivel "0",
                    ' the name is just the id.
                    If fCalendario.dgvCalendario.Tag IsNot Nothing Then
                        id = fCalendario.dgvCalendario.Tag.ToString.Split("|")(1)
                        nivel = fCalendario.dgvCalendario.Tag.ToString.Split("|")(2)
                        Select Case nivel
                            Case Is = "0"
                                nombre = fCalendario.dgvCalendario.Tag.ToString.Split("|")(1)
                            Case Is = "1"
                                ' Levels 1 and 2 take the first column of row 0 from the lookup,
                                ' so they expect the key to exist.
                                dt = Departamentos.CargarNombrePorPK(fCalendario.dgvCalendario.Tag.ToString.Split("|")(0))
                                nombreGrav = dt.Rows(0).Item(0)
                                nombre = nombreGrav & " " & fCalendario.dgvCalendario.Tag.ToString.Split("|")(1)
                                idGrav = fCalendario.dgvCalendario.Tag.ToString.Split("|")(0)
                            Case Is = "2"
                                dt = Usuarios.CargarNombreUsuarioPorPK(fCalendario.dgvCalendario.Tag.ToString.Split("|")(0))
                                nombreGrav = dt.Rows(0).Item(0)
                                nombre = nombreGrav & " " & fCalendario.dgvCalendario.Tag.ToString.Split("|")(1)
                                idGrav = fCalendario.dgvCalendario.Tag.ToString.Split("|")(0)
                        End Select
                    Else
                        MessageBox.Show(LANG.GetTextoLang("sMsgErrorBorrar"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If
                fCalMtoGrav = New frmCalendarioMod(Modo.Edicion)
                If MessageBox.Show(LANG.GetTextoLang("sMsgBorrar") & " " & nombre & "?", Aplicacion.APPName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' borrarRegistro takes the id, the department key or -1, the user key or -1,
                    ' and the level, so only the key that matches nivel is passed. An unrecognised
                    ' nivel deletes nothing.
                    Select Case nivel
                        Case Is = "0"
                            fCalMtoGrav.borrarRegistro(id, -1, -1, Departamentos.Nivel.EMPRESA)
                        Case Is = "1"
                            fCalMtoGrav.borrarRegistro(id, idGrav, -1, Departamentos.Nivel.DEPARTAMENTO)
                        Case Is = "2"
                            fCalMtoGrav.borrarRegistro(id, -1, idGrav, Departamentos.Nivel.USUARIO)
                    End Select
                End If

                SetTreeview(Secciones.Calendario)
                ' The calendar grid is reloaded for the same id, with -1 for both the department
                ' and user filters.
                fCalendario.cargarGrid(CInt(id), -1, -1)
        End Select
    End Sub

    ''' <summary>
    ''' Export action. Users open the export dialog on TB_USER. Shifts build the shift schedule
    ''' under a wait cursor. Calendars open the calendar report at USUARIO level. Forms shown with
    ''' ShowDialog are only hidden when closed, so each one is disposed explicitly.
    ''' </summary>
    Private Sub lklbAccion4_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lklbAccion4.LinkClicked
        Select Case seccionActiva
            Case Is = Secciones.Usuario
                Dim fExport As New frmExport("TB_USER", LANG.GetTextoLang("frmUsuarios"))
                fExport.ShowDialog()
                fExport.Dispose()
                ' The default cursor is restored once the export dialog returns.
                Me.Cursor = Cursors.Default
            Case Is = Secciones.Turno
                Me.Cursor = Cursors.WaitCursor
                crearHorarioTurnos()
                Me.Cursor = Cursors.Default

            Case Is = Secciones.Calendario
                Dim fCalRPT As New frmCalendariosRpt(Departamentos.Nivel.USUARIO)
                fCalRPT.ShowDialog()
                fCalRPT.Dispose()
        End Select
    End Sub

    ''' <summary>
    ''' Import action, handled only for Usuario. After the import dialog closes, the grid and
    ''' treeview are reloaded so the new users appear.
    ''' </summary>
    Private Sub lklbAccion5_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lklbAccion5.LinkClicked
        Select Case seccionActiva
            Case Is = Secciones.Usuario
                Dim fImport As New frmImport("TB_USER", LANG.GetTextoLang("frmUsuarios"))
                fImport.ShowDialog()
                fImport.Dispose()
                Me.Cursor = Cursors.Default
                fUsuarios.cargarGrid()
                SetTreeview(Secciones.Usuario)
        End Select
    End Sub

    ''' <summary>
    ''' Shows the action-1 icon for the current section: the enabled image comes from imglTareas by
    ''' imgTareas index, and the greyed image comes from project resources. In any section other
    ''' than the three listed, the image is left unchanged.
    ''' </summary>
    Private Sub pbAccion1_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbAccion1.EnabledChanged
        Dim pb As PictureBox
        pb = sender
        If pb.Enabled Then
            Select Case seccionActiva
                Case Is = Secciones.Usuario
                    pb.Image = imglTareas.Images(imgTareas.nuevo)
                Case Is = Secciones.Turno
                    pb.Image = imglTareas.Images(imgTareas.turnos)
                Case Is = Secciones.Calendario
                    pb.Image = imglTareas.Images(imgTareas.calendario)
            End Select
        Else
            Select Case seccionActiva
                Case Is = Secciones.Usuario
                    pb.Image = My.Resources.nuevoUsuario_disabled
                Case Is = Secciones.Turno
                    pb.Image = My.Resources.turnos_disabled
                Case Is = Secciones.Calendario
                    pb.Image = My.Resources.calendar_disabled
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same enabled/disabled swap as the other picture boxes, but with one edit icon for every
    ''' section.
    ''' </summary>
    Private Sub pbAccion2_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbAccion2.EnabledChanged
        Dim pb As PictureBox
        pb = sender
        If pb.Enabled Then
            pb.Image = imglTareas.Images(imgTareas.edit)
        Else
            pb.Image = My.Resources.edit_disabled
        End If
    End Sub

    ''' <summary>
    ''' The delete icon does not depend on the section.
    ''' </summary>
    Private Sub pbAccion3_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbAccion3.EnabledChanged
        Dim pb As PictureBox
        pb = sender
        If pb.Enabled Then
            pb.Image = imglTareas.Images(imgTareas.borrar)
        Else
            pb.Image = My.Resources.delete_disabled
        End If
    End Sub

    ''' <summary>
    ''' The export icon is the same in every section, even though the action differs.
    ''' </summary>
    Private Sub pbAccion4_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbAccion4.EnabledChanged
        Dim pb As PictureBox
        pb = sender
        If pb.Enabled Then
            pb.Image = imglTareas.Images(imgTareas.excel)
        Else
            pb.Image = My.Resources.excel_disabled
        End If
    End Sub

    ''' <summary>
    ''' Only the Usuario section has an action-5 image, so in other sections the picture keeps
    ''' whatever image it had before.
    ''' </summary>
    Private Sub pbAccion5_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbAccion5.EnabledChanged
        Dim pb As PictureBox
        pb = sender
        If pb.Enabled Then
            Select Case seccionActiva
                Case Is = Secciones.Usuario
                    pb.Image = imglTareas.Images(imgTareas.transferir)
            End Select
        Else
            Select Case seccionActiva
                Case Is = Secciones.Usuario
                    pb.Image = My.Resources.device_disabled
            End Select
        End If
    End Sub

    ''' <summary>
    ''' WinForms raises EnabledChanged only when the value actually changes. A picture box that is
    ''' already enabled therefore keeps its old image, even if seccionActiva has changed since.
    ''' </summary>
    Public Sub habilitarLinkLabels()
        lklbAccion1.Enabled = True
        lklbAccion2.Enabled = True
        lklbAccion3.Enabled = True
        lklbAccion4.Enabled = True
        lklbAccion5.Enabled = True
        pbAccion1.Enabled = True
        pbAccion2.Enabled = True
        pbAccion3.Enabled = True
        pbAccion4.Enabled = True
        pbAccion5.Enabled = True
    End Sub

    ''' <summary>
    ''' Disables each link label together with its picture box. The end state is the same as
    ''' enabling in reverse, and each picture box that changes switches to its disabled image.
    ''' </summary>
    Public Sub deshabilitarLinkLabels()
        lklbAccion1.Enabled = False
        pbAccion1.Enabled = False
        lklbAccion2.Enabled = False
        pbAccion2.Enabled = False
        lklbAccion3.Enabled = False
        pbAccion3.Enabled = False
        lklbAccion4.Enabled = False
        pbAccion4.Enabled = False
        lklbAccion5.Enabled = False
        pbAccion5.Enabled = False
    End Sub

End Class
