''' <summary>
''' J8 shifts: the shift dialog frmTurnosMod_BAK and the delete rules of Turnos.
''' </summary>
Public Class TurnosTests

    ''' <summary>
    ''' Returns Nothing when no shift has that name, which the check after deletion relies on.
    ''' </summary>
    Private Shared Function LeerTurno(nombre As String) As DataRow
        Dim dt As DataTable = myADO.getSQL("SELECT * FROM TURNOS WHERE nombre = @nombre", myADO.tBDLista.CynoLin, New Collections.Hashtable From {{"@nombre", nombre}})
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0))
    End Function

    <Fact>
    Public Sub J8_AltaEdicionVistaYBorradoDeUnTurno()
        TestBD.Conectar()
        LANG.CargarIdioma()
        ' The time to the millisecond keeps the name unique between runs, since every lookup is by
        ' name.
        Dim nombre As String = "Turno prueba " & Now.ToString("HHmmssfff")

        ' New: two slots open; the third slot is closed, so what it holds is not saved.
        Dim alta As New frmTurnosMod_BAK(BDInterfazLink.Modo.Nuevo)
        alta.Show()
        ' Saving an empty form reports the missing name first. Once the name is set, it reports
        ' the missing code.
        Assert.Equal({LANG.GetTextoLang("sMsgCampoNombreOblig")}, Mensajes(Sub() alta.btGuardar.PerformClick()))
        alta.tbNombre.Text = nombre
        Assert.Equal({LANG.GetTextoLang("sMsgCampoCodigoOblig")}, Mensajes(Sub() alta.btGuardar.PerformClick()))
        alta.tbCodigo.Text = "TP"
        alta.tbColor.Text = "10|20|30"
        ' With two slots, 8:00–13:00 is 5 h and 15:00–18:30 is 3 h 30 min, so horas must show
        ' 08:30.
        alta.cmbNTramos.SelectedValue = "2"
        alta.tbTramo1HoraE.Text = "8:00"
        alta.tbTramo1HorquillaE.Text = "00:10"
        alta.tbTramo1HoraS.Text = "13:00"
        alta.tbTramo2HoraE.Text = "15:00"
        alta.tbTramo2HoraS.Text = "18:30"
        alta.tbTramo3HoraE.Text = "20:00"
        Assert.Equal("08:30", alta.tbHoras.Text)
        Assert.False(alta.tbTramo3HoraE.Enabled)
        Assert.Equal({LANG.GetTextoLang("sMsgRegAdd")}, Mensajes(Sub() alta.btGuardar.PerformClick()))
        ' A successful save closes the dialog with OK.
        Assert.Equal(DialogResult.OK, alta.DialogResult)

        Dim turno As DataRow = LeerTurno(nombre)
        Dim id As String = turno("idTurno").ToString
        Assert.Equal("TP", turno("codigo"))
        Assert.Equal("10|20|30", turno("color"))
        Assert.Equal(2, CInt(turno("nTramos")))
        Assert.Equal("08:30", turno("horas"))
        ' The entry typed as 8:00 is stored padded as 08:00.
        Assert.Equal("08:00", turno("tramo1HoraE"))
        Assert.Equal("00:10", turno("tramo1HorquillaE"))
        Assert.Equal("18:30", turno("tramo2HoraS"))
        Assert.True(IsDBNull(turno("tramo3HoraE")))

        ' Edit: one slot left, so horas is that slot's length and the second slot is cleared.
        Dim edicion As New frmTurnosMod_BAK(BDInterfazLink.Modo.Edicion, id)
        edicion.Show()
        ' Edit mode loads the second slot before the slot count drops it.
        Assert.Equal("18:30", edicion.tbTramo2HoraS.Text)
        edicion.tbNombre.Text = nombre & " bis"
        edicion.cmbNTramos.SelectedValue = "1"
        Assert.Equal({LANG.GetTextoLang("sMsgRegAct")}, Mensajes(Sub() edicion.btGuardar.PerformClick()))
        turno = LeerTurno(nombre & " bis")
        Assert.Equal(1, CInt(turno("nTramos")))
        ' Only 8:00–13:00 counts now, which gives 05:00.
        Assert.Equal("05:00", turno("horas"))
        Assert.True(IsDBNull(turno("tramo2HoraE")))

        ' View (restricted role, demo): read-only, only Cancel works.
        Dim vista As New frmTurnosMod_BAK(BDInterfazLink.Modo.Vista, id)
        vista.Show()
        Assert.Equal(nombre & " bis", vista.tbNombre.Text)
        Assert.True(vista.tbNombre.ReadOnly)
        Assert.False(vista.btGuardar.Enabled)
        vista.btCancelar.PerformClick()

        ' Delete from the Shifts grid's menu, on the row found by its filter; the menu again on the
        ' grid left empty does nothing.
        Dim principal As New frmMain
        Mensajes(Sub() principal.Show())
        ' This opens the Shifts form, which the main form keeps in fTurnos.
        principal.btnMnuAccion3.PerformClick()
        Dim turnos As frmTurnos = principal.fTurnos
        turnos.tbFiltro.Text = nombre & " bis"
        ' The private handler is invoked with a right click on column 1, row 0, as a user's click
        ' would be. The filter has left only this shift in the grid.
        GetType(frmTurnos).GetMethod("dgvTurnos_CellMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(
            turnos, {turnos.dgvTurnos, New DataGridViewCellMouseEventArgs(1, 0, 0, 0, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))})
        ' The question is answered Yes, and its text carries the shift's name.
        Assert.Equal({LANG.GetTextoLang("sMsgBorrar") & " " & nombre & " bis?"}, Mensajes(Sub() turnos.tsmiBorrarGrid.PerformClick(), DialogResult.Yes))
        Assert.Null(LeerTurno(nombre & " bis"))
        Assert.Equal(0, turnos.dgvTurnos.Rows.Count)
        ' With no rows left, the delete item asks nothing.
        Assert.Empty(Mensajes(Sub() turnos.tsmiBorrarGrid.PerformClick()))
        ' Edit on the empty grid must not throw.
        turnos.tsmiEditarGrid.PerformClick()
        ' Closing the main form asks for confirmation, answered Yes.
        Mensajes(Sub() principal.Close(), DialogResult.Yes)
    End Sub

    <Fact>
    Public Sub J8_NoSeBorraUnTurnoEspecialNiUnoConDiasEnUnCalendario()
        TestBD.Conectar()
        ' The vacation shift can never be deleted.
        Assert.False(Turnos.puedoBorrarTurno(Calendarios.getIdTurnoVacaciones()))

        Dim nombre As String = "Turno calendario " & Now.ToString("HHmmssfff")
        Dim p As New Collections.Hashtable From {{"@nombre", nombre}}
        myADO.RunSQL("INSERT INTO TURNOS (codigo, nombre, color, nTramos, horas) VALUES ('TC', @nombre, '0|0|0', 1, '00:00')", myADO.tBDLista.CynoLin, p)
        Dim id As Integer = LeerTurno(nombre)("idTurno")
        Assert.True(Turnos.puedoBorrarTurno(id))

        p.Add("@id", id)
        ' Three days assigned to the shift in a calendar block its deletion.
        myADO.RunSQL("INSERT INTO CALENDARIO_TURNO (idTurno, nivel, id, nDiasAsignados) VALUES (@id, 0, 0, 3)", myADO.tBDLista.CynoLin, p)
        Assert.False(Turnos.puedoBorrarTurno(id))

        ' The calendar row is removed first, then the shift.
        myADO.RunSQL("DELETE FROM CALENDARIO_TURNO WHERE idTurno = @id", myADO.tBDLista.CynoLin, p)
        myADO.RunSQL("DELETE FROM TURNOS WHERE idTurno = @id", myADO.tBDLista.CynoLin, p)
    End Sub

End Class
