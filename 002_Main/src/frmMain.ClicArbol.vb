' Handles clicks on the left-hand menu tree and adapts the context menu, the paired action link
' labels and pictures, and the section grid to the clicked node. A single click first resets both
' control sets. It then narrows them by the active section, the user's role, the input
' configuration and whether a calendar already exists for the node, and it records the selection
' in tvMnuIzq.Tag. A double click opens the shift or calendar dialog for a non-root node and,
' unless the dialog is cancelled, refreshes the tree and the grid. Both handlers read the node's
' Tag as colon-separated fields whose first field names the node kind, so node tags must keep
' these field positions.
Imports ctlIng

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nearly every rule below only switches items off, so the two reset calls at the top set the
    ''' baseline. Without them, the enabled states from the previous click would carry over to this
    ''' node. In ControlPresencia and Informes no section rule re-enables the context menu, so it
    ''' stays fully disabled there.
    ''' </summary>
    Private Sub tvMnuIzq_NodeMouseClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvMnuIzq.NodeMouseClick
        deshabilitarBotonesMenuContextual()
        habilitarLinkLabels()

        Dim name As String
        'mostrar menu contextual ante click derecho de mouse
        If e.Button = Windows.Forms.MouseButtons.Right And seccionActiva <> Secciones.ControlPresencia Then
            ' A tag without colons is used as the node key unchanged. For Dispositivo the key is
            ' the second field, and in other sections it is the second field followed by the
            ' first. Nodes.Find searches every level, and indexing (0) throws when no node has
            ' that key, so node names must be built in this same layout.
            If e.Node.Tag.ToString.Split(":").Length = 1 Then
                name = e.Node.Tag.ToString
            ElseIf seccionActiva = Secciones.Dispositivo Then
                name = e.Node.Tag.ToString.Split(":")(1)
            Else
                ' Example: a tag "Dept:7:30" gives the key "7Dept".
                name = e.Node.Tag.ToString.Split(":")(1) + e.Node.Tag.ToString.Split(":")(0)
            End If
            'marcar en el menú el nodo al cual se esta haciendo click derecho
            tvMnuIzq.SelectedNode = tvMnuIzq.Nodes.Find(name, True)(0)
            'mostrar menu contextual en la posicion del mouse
            cmsArbol.Show(System.Windows.Forms.Control.MousePosition)

        End If

        'acciones segun tab activado
        If (e.Button = Windows.Forms.MouseButtons.Right) Then
            'control de objetos visibles del menú contextual
            Select Case seccionActiva
                ' Reordering the cmsArbol items changes which action each rule blocks.
                Case Secciones.Usuario
                    ' Each section re-enables all items and then stacks its restrictions. For a
                    ' gestor on the root, añadir, editar and borrar all end up off. Another role
                    ' on the root keeps only añadir, unless Suprema is configured, which also
                    ' removes añadir.
                    habilitarBotonesMenuContextual()
                    If Rol = roles.gestor Then
                        'el gestor no puede crear ni borrar empleados
                        cmsArbol.Items(itemsCmsArbol.añadir).Enabled = False
                        cmsArbol.Items(itemsCmsArbol.borrar).Enabled = False
                    End If
                    ' The root is detected by comparing the whole tag with the localized text, so
                    ' the root node's tag must equal that text in the current language.
                    If e.Node.Tag = LANG.GetTextoLang("tndUsuario") Then
                        'no se puede crear ni borrar empleados
                        cmsArbol.Items(itemsCmsArbol.editar).Enabled = False
                        cmsArbol.Items(itemsCmsArbol.borrar).Enabled = False
                    End If
                    'control de objetos visibles segun al tipo de configuración
                    If configInput = eConfigInput.Suprema Then
                        'sistema integrado de terceros
                        cmsArbol.Items(itemsCmsArbol.añadir).Enabled = False
                        cmsArbol.Items(itemsCmsArbol.borrar).Enabled = False
                    End If
                Case Secciones.Dispositivo
                    habilitarBotonesMenuContextual()
                    ' Añadir and borrar are off for every device node, leaving editar as the only
                    ' possible action. The inner Select also removes editar when the first tag
                    ' field is one of the four group names, so tags starting with TAG_CSV,
                    ' TAG_Biomini or TAG_Teclado fall through and keep editar.
                    cmsArbol.Items(itemsCmsArbol.añadir).Enabled = False
                    cmsArbol.Items(itemsCmsArbol.borrar).Enabled = False
                    Select Case e.Node.Tag.ToString.Split(":")(0)
                        Case "Dispositivo"
                            'no puede crear ni borrar dispositivos
                            cmsArbol.Items(itemsCmsArbol.editar).Enabled = False
                        Case "CSV"
                            'no puede crear ni borrar archivos CSV
                            cmsArbol.Items(itemsCmsArbol.editar).Enabled = False
                        Case "Biomini"
                            'no puede crear ni borrar lectores biométricos
                            cmsArbol.Items(itemsCmsArbol.editar).Enabled = False
                        Case "Teclado"
                            'no puede crear ni borrar teclados
                            cmsArbol.Items(itemsCmsArbol.editar).Enabled = False
                    End Select

                Case Secciones.Turno
                    habilitarBotonesMenuContextual()
                    If Rol = roles.gestor Then
                        'gestor no puede crear ni borrar turnos
                        cmsArbol.Items(itemsCmsArbol.añadir).Enabled = False
                        cmsArbol.Items(itemsCmsArbol.borrar).Enabled = False
                    End If
                    If e.Node.Tag = LANG.GetTextoLang("tndTurno") Then
                        'no se puede modificar ni borrar la raiz de turnos
                        cmsArbol.Items(itemsCmsArbol.editar).Enabled = False
                        cmsArbol.Items(itemsCmsArbol.borrar).Enabled = False
                    End If
                Case Secciones.Calendario
                    ' A gestor loses añadir and borrar here, and these rules stack with the root
                    ' and existence rules that follow.
                    habilitarBotonesMenuContextual()
                    If Rol = roles.gestor Then
                        'gestor no puede crear ni borrar calendarios
                        cmsArbol.Items(itemsCmsArbol.añadir).Enabled = False
                        cmsArbol.Items(itemsCmsArbol.borrar).Enabled = False
                    End If
                    If e.Node.Tag = LANG.GetTextoLang("tndCalendario") Then
                        'no puede borrar el calendario
                        cmsArbol.Items(itemsCmsArbol.editar).Enabled = False
                        cmsArbol.Items(itemsCmsArbol.borrar).Enabled = False
                        ' On the root, añadir stays available only while no calendar exists for
                        ' the current clock year.
                        If (ExisteCalendarioAño(Now.Year)) Then
                            cmsArbol.Items(itemsCmsArbol.añadir).Enabled = False
                            'no puede crear el calendario
                        End If
                    End If

                    ' Anyo tags carry one numeric field, Dept tags two and User tags three, and
                    ' CInt throws if a field is not numeric. If a calendar already exists, it may
                    ' be edited or deleted but not added. If it is missing, only añadir is left.
                    If e.Node.Tag.ToString.Split(":")(0) = "Anyo" Then
                        If (ExisteCalendarioAño(CInt(e.Node.Tag.ToString.Split(":")(1)))) Then
                            cmsArbol.Items(itemsCmsArbol.añadir).Enabled = False
                            'no puede crear el calendario
                        Else
                            cmsArbol.Items(itemsCmsArbol.editar).Enabled = False
                            cmsArbol.Items(itemsCmsArbol.borrar).Enabled = False
                        End If
                    ElseIf e.Node.Tag.ToString.Split(":")(0) = "Dept" Then
                        ' The last field comes first and field 1 second: the tag "Dept:7:30" calls
                        ' ExisteCalendarioDept(30, 7).
                        If (ExisteCalendarioDept(CInt(e.Node.Tag.ToString.Split(":")(2)), CInt(e.Node.Tag.ToString.Split(":")(1)))) Then
                            cmsArbol.Items(itemsCmsArbol.añadir).Enabled = False
                            'no puede crear el calendario
                        Else
                            cmsArbol.Items(itemsCmsArbol.editar).Enabled = False
                            cmsArbol.Items(itemsCmsArbol.borrar).Enabled = False
                        End If
                    ElseIf e.Node.Tag.ToString.Split(":")(0) = "User" Then
                        ' Field 2 is skipped in this check: the tag "User:5:7:30" calls
                        ' ExisteCalendarioUser(30, 5).
                        If (ExisteCalendarioUser(CInt(e.Node.Tag.ToString.Split(":")(3)), CInt(e.Node.Tag.ToString.Split(":")(1)))) Then
                            cmsArbol.Items(itemsCmsArbol.añadir).Enabled = False
                            'no puede crear el calendario
                        Else
                            cmsArbol.Items(itemsCmsArbol.editar).Enabled = False
                            cmsArbol.Items(itemsCmsArbol.borrar).Enabled = False
                        End If
                    End If
                ' No rule here: ControlPresencia never shows the menu (see the condition at the
                ' top), and Informes shows it with every item left disabled by the reset.
                Case Secciones.ControlPresencia

                Case Secciones.Informes
            End Select
        End If

        'si es un nodo del menu se saca del tag el tipo de id_elem
        Select Case seccionActiva
            Case Secciones.Usuario
                ' Only non-root nodes store the selection, as "tag|text". For the root, this
                ' handler leaves tvMnuIzq.Tag unchanged, so it still holds the previously clicked
                ' node.
                If e.Node.Tag <> LANG.GetTextoLang("tndUsuario") Then
                    tvMnuIzq.Tag = e.Node.Tag + "|" + e.Node.Text

                    ' With the reset at the top, a gestor on an employee node keeps only action 2
                    ' out of the five.
                    Select Case Rol
                        Case roles.gestor
                            lklbAccion1.Enabled = False
                            pbAccion1.Enabled = False
                            lklbAccion3.Enabled = False
                            pbAccion3.Enabled = False
                            lklbAccion4.Enabled = False
                            pbAccion4.Enabled = False
                            lklbAccion5.Enabled = False
                            pbAccion5.Enabled = False
                        Case Else
                            habilitarLinkLabels()
                    End Select

                    'control de objetos visibles segun al tipo de configuración
                    If configInput = eConfigInput.Suprema Then
                        'sistema integrado de terceros
                        lklbAccion1.Enabled = False
                        pbAccion1.Enabled = False
                        lklbAccion3.Enabled = False
                        pbAccion3.Enabled = False
                    End If
                Else
                    ' On the root, the gestor loses actions 1 to 3, and other roles keep only action
                    ' 1.
                    Select Case Rol
                        Case roles.gestor
                            lklbAccion1.Enabled = False
                            pbAccion1.Enabled = False
                            lklbAccion2.Enabled = False
                            pbAccion2.Enabled = False
                            lklbAccion3.Enabled = False
                            pbAccion3.Enabled = False
                        Case Else
                            lklbAccion2.Enabled = False
                            pbAccion2.Enabled = False
                            lklbAccion3.Enabled = False
                            pbAccion3.Enabled = False
                            lklbAccion4.Enabled = False
                            pbAccion4.Enabled = False
                            lklbAccion5.Enabled = False
                            pbAccion5.Enabled = False
                    End Select
                End If
            Case Secciones.Dispositivo
                ' The root loads the grid for all device kinds. Its tag is also run through the
                ' Select below, but none of the TAG_ cases match it.
                If e.Node.Tag = LANG.GetTextoLang("tndDispositivo") Then
                    ' The root passes -1 instead of an tiposDispositivos value.
                    fDispositivo.cargarGrid(-1)
                End If

                ' The Case expressions are checked in order and the first match wins. The LANG
                ' cases compare field 0 with the localized group text, so group nodes reload the
                ' grid but leave tvMnuIzq.Tag unchanged. Device nodes store fields 1 and 2 joined
                ' by "|", not tag|text as other sections do.
                Select Case e.Node.Tag.ToString.Split(":")(0)
                    Case "TAG_CSV"
                        fDispositivo.cargarGrid(tiposDispositivos.csv)
                        ' Example: the tag "TAG_CSV:3:x" sets tvMnuIzq.Tag to "3|x".
                        tvMnuIzq.Tag = e.Node.Tag.ToString.Split(":")(1) + "|" + e.Node.Tag.ToString.Split(":")(2)
                    Case LANG.GetTextoLang("tndCSV")
                        fDispositivo.cargarGrid(tiposDispositivos.csv)
                    Case "TAG_Biomini"
                        fDispositivo.cargarGrid(tiposDispositivos.biomini)
                        tvMnuIzq.Tag = e.Node.Tag.ToString.Split(":")(1) + "|" + e.Node.Tag.ToString.Split(":")(2)
                    Case LANG.GetTextoLang("tndBiomini")
                        fDispositivo.cargarGrid(tiposDispositivos.biomini)
                    Case "TAG_Teclado"
                        fDispositivo.cargarGrid(tiposDispositivos.teclado)
                        tvMnuIzq.Tag = e.Node.Tag.ToString.Split(":")(1) + "|" + e.Node.Tag.ToString.Split(":")(2)
                    Case LANG.GetTextoLang("tndTeclado")
                        fDispositivo.cargarGrid(tiposDispositivos.teclado)
                End Select


            Case Secciones.Turno
                ' The layout matches Usuario, except that a gestor keeps actions 2, 4 and 5 here
                ' and no configuration rule applies.
                If e.Node.Tag <> LANG.GetTextoLang("tndTurno") Then
                    tvMnuIzq.Tag = e.Node.Tag + "|" + e.Node.Text

                    Select Case Rol
                        Case roles.gestor
                            lklbAccion1.Enabled = False
                            pbAccion1.Enabled = False
                            lklbAccion3.Enabled = False
                            pbAccion3.Enabled = False
                        Case Else
                            habilitarLinkLabels()
                    End Select
                Else
                    ' Unlike the Usuario root, actions 4 and 5 are not touched here, so they keep
                    ' the state set by habilitarLinkLabels at the top.
                    Select Case Rol
                        Case roles.gestor
                            lklbAccion1.Enabled = False
                            pbAccion1.Enabled = False
                            lklbAccion2.Enabled = False
                            pbAccion2.Enabled = False
                            lklbAccion3.Enabled = False
                            pbAccion3.Enabled = False
                        Case Else
                            lklbAccion2.Enabled = False
                            pbAccion2.Enabled = False
                            lklbAccion3.Enabled = False
                            pbAccion3.Enabled = False
                    End Select
                End If
            Case Secciones.Calendario
                ' Actions 1, 2 and 3 follow the same add, edit and delete split as the context
                ' menu rules above, and each later block only switches off more of them.
                If Rol = roles.gestor Then
                    'gestor no puede crear ni borrar
                    lklbAccion1.Enabled = False
                    pbAccion1.Enabled = False
                    lklbAccion3.Enabled = False
                    pbAccion3.Enabled = False
                End If

                ' A gestor on the root ends with actions 1 to 3 all off, and other roles keep
                ' action 1. Unlike the context menu, the root's action 1 does not check whether
                ' the current year's calendar exists.
                If e.Node.Tag = LANG.GetTextoLang("tndCalendario") Then
                    lklbAccion2.Enabled = False
                    pbAccion2.Enabled = False
                    lklbAccion3.Enabled = False
                    pbAccion3.Enabled = False
                End If

                If e.Node.Tag.ToString.Split(":")(0) = "Anyo" Then
                    ' The numeric values 0, 1 and 2 written to tvMnuIzq.Tag in these branches are
                    ' replaced by tag|text at the end of this Case. Only code run in between, such
                    ' as cargarGrid, can observe them.
                    tvMnuIzq.Tag = 0
                    fCalendario.cargarGrid(Integer.Parse(e.Node.Tag.ToString.Split(":")(1)), -1, -1)
                    If (ExisteCalendarioAño(CInt(e.Node.Tag.ToString.Split(":")(1)))) Then
                        lklbAccion1.Enabled = False
                        pbAccion1.Enabled = False
                    Else
                        lklbAccion2.Enabled = False
                        pbAccion2.Enabled = False
                        lklbAccion3.Enabled = False
                        pbAccion3.Enabled = False
                    End If
                ElseIf e.Node.Tag.ToString.Split(":")(0) = "Dept" Then
                    tvMnuIzq.Tag = 1
                    ' Dept fields go to cargarGrid in reverse order with -1 last: "Dept:7:30"
                    ' loads cargarGrid(30, 7, -1).
                    fCalendario.cargarGrid(Integer.Parse(e.Node.Tag.ToString.Split(":")(2)), Integer.Parse(e.Node.Tag.ToString.Split(":")(1)), -1)
                    If (ExisteCalendarioDept(CInt(e.Node.Tag.ToString.Split(":")(2)), CInt(e.Node.Tag.ToString.Split(":")(1)))) Then
                        lklbAccion1.Enabled = False
                        pbAccion1.Enabled = False
                    Else
                        lklbAccion2.Enabled = False
                        pbAccion2.Enabled = False
                        lklbAccion3.Enabled = False
                        pbAccion3.Enabled = False
                    End If
                ElseIf e.Node.Tag.ToString.Split(":")(0) = "User" Then
                    tvMnuIzq.Tag = 2
                    ' User passes all three fields reversed: "User:5:7:30" loads cargarGrid(30, 7,
                    ' 5).
                    fCalendario.cargarGrid(Integer.Parse(e.Node.Tag.ToString.Split(":")(3)), Integer.Parse(e.Node.Tag.ToString.Split(":")(2)), Integer.Parse(e.Node.Tag.ToString.Split(":")(1)))
                    If (ExisteCalendarioUser(CInt(e.Node.Tag.ToString.Split(":")(3)), CInt(e.Node.Tag.ToString.Split(":")(1)))) Then
                        lklbAccion1.Enabled = False
                        pbAccion1.Enabled = False
                    Else
                        lklbAccion2.Enabled = False
                        pbAccion2.Enabled = False
                        lklbAccion3.Enabled = False
                        pbAccion3.Enabled = False
                    End If
                End If
                ' Here the tag|text value is stored for every node, the root included, which
                ' differs from the Usuario and Turno sections.
                tvMnuIzq.Tag = e.Node.Tag + "|" + e.Node.Text
        End Select
    End Sub

    ''' <summary>
    ''' Only Turno and Calendario react to a double click. Root nodes and the other sections,
    ''' including the -1 value of seccionActiva, do nothing.
    ''' </summary>
    Private Sub tvMnuIzq_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvMnuIzq.NodeMouseDoubleClick
        Select Case seccionActiva
            'doble click abre el correspondiente dialog si no se está en la raiz
            Case -1
            Case Secciones.Usuario
            Case Secciones.Dispositivo
            Case Secciones.Turno
                If e.Node.Tag = LANG.GetTextoLang("tndTurno") Then
                Else
                    ' The gestor role opens it in Vista mode, every other role in Edicion.
                    Dim fTM As frmTurnosMod_BAK
                    If Rol = roles.gestor Then
                        'gestor
                        fTM = New frmTurnosMod_BAK(Modo.Vista, e.Node.Tag)
                    Else
                        'administrador
                        fTM = New frmTurnosMod_BAK(Modo.Edicion, e.Node.Tag)
                    End If

                    ' ShowDialog blocks until the dialog closes, so the wait cursor covers the
                    ' whole modal session. DialogResult is read after Dispose. Any result other
                    ' than Cancel reloads the tree for the active section and the shift grid.
                    Me.Cursor = Cursors.WaitCursor
                    fTM.ShowDialog()
                    fTM.Dispose()
                    Me.Cursor = Cursors.Default
                    If fTM.DialogResult <> Windows.Forms.DialogResult.Cancel Then
                        SetTreeview(seccionActiva)
                        fTurnos.cargarGrid()
                    End If

                End If
            Case Secciones.Calendario
                If e.Node.Tag = LANG.GetTextoLang("tndCalendario") Then
                Else
                    ' fCM is only assigned in the Anyo, Dept and User branches, so every non-root
                    ' node in this section must carry one of those prefixes.
                    Dim fCM As frmCalendarioMod

                    ' An Anyo tag opens the dialog at EMPRESA level with -1 as the second argument
                    ' and field 1 as the third. "Anyo:30" opens (mode, -1, 30, EMPRESA).
                    If e.Node.Tag.ToString.Split(":")(0) = "Anyo" Then
                        If (ExisteCalendarioAño(Integer.Parse(e.Node.Tag.ToString.Split(":")(1)))) Then
                            If Rol = roles.gestor Then
                                'gestor
                                fCM = New frmCalendarioMod(Modo.Vista, -1, Integer.Parse(e.Node.Tag.ToString.Split(":")(1)), Departamentos.Nivel.EMPRESA)
                            Else
                                'administrador
                                fCM = New frmCalendarioMod(Modo.Edicion, -1, Integer.Parse(e.Node.Tag.ToString.Split(":")(1)), Departamentos.Nivel.EMPRESA)
                            End If
                        Else
                            ' When no calendar exists, Nuevo is passed whatever the role. Vista
                            ' and Edicion only separate gestor from other roles for an existing
                            ' calendar.
                            fCM = New frmCalendarioMod(Modo.Nuevo, -1, Integer.Parse(e.Node.Tag.ToString.Split(":")(1)), Departamentos.Nivel.EMPRESA)
                        End If
                    ElseIf e.Node.Tag.ToString.Split(":")(0) = "Dept" Then
                        ' Dept passes field 1 second and field 2 third: "Dept:7:30" opens (mode,
                        ' 7, 30, DEPARTAMENTO). The existence check takes the same two fields in
                        ' the opposite order.
                        If (ExisteCalendarioDept(Integer.Parse(e.Node.Tag.ToString.Split(":")(2)), Integer.Parse(e.Node.Tag.ToString.Split(":")(1)))) Then
                            If Rol = roles.gestor Then
                                'gestor
                                fCM = New frmCalendarioMod(Modo.Vista, Integer.Parse(e.Node.Tag.ToString.Split(":")(1)), Integer.Parse(e.Node.Tag.ToString.Split(":")(2)), Departamentos.Nivel.DEPARTAMENTO)
                            Else
                                'administrador
                                fCM = New frmCalendarioMod(Modo.Edicion, Integer.Parse(e.Node.Tag.ToString.Split(":")(1)), Integer.Parse(e.Node.Tag.ToString.Split(":")(2)), Departamentos.Nivel.DEPARTAMENTO)
                            End If
                        Else
                            fCM = New frmCalendarioMod(Modo.Nuevo, Integer.Parse(e.Node.Tag.ToString.Split(":")(1)), Integer.Parse(e.Node.Tag.ToString.Split(":")(2)), Departamentos.Nivel.DEPARTAMENTO)
                        End If
                    ElseIf e.Node.Tag.ToString.Split(":")(0) = "User" Then
                        ' Field 2 is not passed to the dialog: "User:5:7:30" opens (mode, 5, 30,
                        ' USUARIO).
                        If (ExisteCalendarioUser(Integer.Parse(e.Node.Tag.ToString.Split(":")(3)), Integer.Parse(e.Node.Tag.ToString.Split(":")(1)))) Then
                            If Rol = roles.gestor Then
                                'gestor
                                fCM = New frmCalendarioMod(Modo.Vista, Integer.Parse(e.Node.Tag.ToString.Split(":")(1)), Integer.Parse(e.Node.Tag.ToString.Split(":")(3)), Departamentos.Nivel.USUARIO)
                            Else
                                'administrador
                                fCM = New frmCalendarioMod(Modo.Edicion, Integer.Parse(e.Node.Tag.ToString.Split(":")(1)), Integer.Parse(e.Node.Tag.ToString.Split(":")(3)), Departamentos.Nivel.USUARIO)
                            End If
                        Else
                            fCM = New frmCalendarioMod(Modo.Nuevo, Integer.Parse(e.Node.Tag.ToString.Split(":")(1)), Integer.Parse(e.Node.Tag.ToString.Split(":")(3)), Departamentos.Nivel.USUARIO)
                        End If
                    End If


                    Me.Cursor = Cursors.WaitCursor
                    fCM.ShowDialog()
                    fCM.Dispose()
                    Me.Cursor = Cursors.Default
                    ' The grid reload repeats the single-click field mapping, so the grid shows
                    ' the node that was just edited. The tag is still read from the clicked node
                    ' object after SetTreeview has run.
                    If fCM.DialogResult <> Windows.Forms.DialogResult.Cancel Then
                        SetTreeview(seccionActiva)
                        Select Case e.Node.Tag.ToString.Split(":")(0)
                            Case "Anyo"
                                fCalendario.cargarGrid(Integer.Parse(e.Node.Tag.ToString.Split(":")(1)), -1, -1)
                            Case "Dept"
                                fCalendario.cargarGrid(Integer.Parse(e.Node.Tag.ToString.Split(":")(2)), Integer.Parse(e.Node.Tag.ToString.Split(":")(1)), -1)
                            Case "User"
                                fCalendario.cargarGrid(Integer.Parse(e.Node.Tag.ToString.Split(":")(3)), Integer.Parse(e.Node.Tag.ToString.Split(":")(2)), Integer.Parse(e.Node.Tag.ToString.Split(":")(1)))
                        End Select
                    End If
                End If
            ' No double-click action is defined for these two sections.
            Case Secciones.ControlPresencia
            Case Secciones.Informes

        End Select
    End Sub

End Class
