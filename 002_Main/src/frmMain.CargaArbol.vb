' Rebuilds the left-hand TreeView for the section the caller picks, after clearing whatever it
' showed before. Each branch adds one root node whose key, text and Tag are the same localized
' caption, then fills children from DataTables returned by the data-layer loaders. Child nodes are
' keyed by row ids so each can be found again by key right after it is added to set its Tag. The
' Tags hold what other code reads from a selected node: plain ids for users and shifts, and
' colon-joined strings such as "TAG_Teclado:id:name" or "User:user:dept:year" for devices and the
' calendar. The final expand of Nodes(0) needs the chosen branch to have added a root.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Carga el arbol a la izquierda de la pantalla con el contenido definido previamente, 
    ''' ya sea todos los departamentos, todos los dispositivos, todos los usuarios o
    ''' los informes
    ''' </summary>
    ''' <param name="type">Numero tipo del treeview a mostrar: 0=usuario, 1=dispositivo, 2=turnos, 3=calendario, 4=control, 5=informes</param>
    Public Sub SetTreeview(ByVal type As Integer)
        ' dataTbl holds the top-level rows of each section; in the calendar branch dataTbl2 holds
        ' departments and dataTbl3 the users of one department.
        Dim dataTbl, dataTbl2, dataTbl3 As DataTable
        Dim imageKey As Integer
        ' Chooses the node images and becomes the first field of each device node's Tag.
        Dim tagDispositivo As String

        Dim dataRow, dataRow2, dataRow3 As DataRow

        ' Remove the TreeView's child nodes.
        tvMnuIzq.Nodes.Clear()

        Select Case type
            Case Secciones.Usuario
                dataTbl = Usuarios.CargarNombreUsuarios()
                tvMnuIzq.ImageList = imglNodos
                tvMnuIzq.ImageIndex = imgNodos.Usuarios
                tvMnuIzq.Nodes.Add(LANG.GetTextoLang("tndUsuario"), LANG.GetTextoLang("tndUsuario"), imgNodos.Usuarios, imgNodos.Usuarios)
                tvMnuIzq.Nodes(0).Tag = LANG.GetTextoLang("tndUsuario")

                ' i advances in step with the For Each, so dataTbl.Rows(i) is always the same row
                ' as dataRow.
                Dim i As Integer = 0
                For Each dataRow In dataTbl.Rows
                    ' The key is the nUserIdn text so the next line can find this node by key;
                    ' this relies on ids being unique, because a key lookup returns the first node
                    ' with that key.
                    tvMnuIzq.Nodes(0).Nodes.Add(dataTbl.Rows(i).Item("nUserIdn").ToString(), dataRow("sUserName"), imgNodos.UsuarioItem, imgNodos.UsuarioItem)
                    tvMnuIzq.Nodes(0).Nodes(dataTbl.Rows(i).Item("nUserIdn").ToString()).Tag = dataTbl.Rows(i).Item("nUserIdn").ToString()
                    i += 1
                Next

            Case Secciones.Dispositivo 'Tipos de Dispositivos
                tvMnuIzq.Nodes.Add(LANG.GetTextoLang("tndDispositivo"), LANG.GetTextoLang("tndDispositivo"), imgNodos.Dispositivo, imgNodos.Dispositivo)
                tvMnuIzq.Nodes(0).Tag = LANG.GetTextoLang("tndDispositivo")

                ' Only the BiominiTeclado setting lists devices; Suprema adds one fixed child, and
                ' any other setting leaves just the root.
                If ConfigAPP.configInput = ConfigAPP.eConfigInput.BiominiTeclado Then
                    tvMnuIzq.Nodes(0).Nodes.Add(LANG.GetTextoLang("tndTeclado"), LANG.GetTextoLang("tndTeclado"), imgNodos.Keyboard, imgNodos.Keyboard)
                    tvMnuIzq.Nodes(0).Nodes(LANG.GetTextoLang("tndTeclado")).Tag = LANG.GetTextoLang("tndTeclado")
                    ' The loop runs once with tipo 0, and tipo also indexes the root's children,
                    ' so Nodes(tipo) is the keyboard group added just above.
                    For tipo As Integer = 0 To 0
                        Select Case tipo
                            Case 0                 'Teclado
                                dataTbl = Dispositivos.cargaNombreDispositivos(tiposDispositivos.teclado)
                                tagDispositivo = "TAG_Teclado"
                        End Select

                        For Each dataRow In dataTbl.Rows
                            ' Devices whose "incluir" value is false get the *_off images.
                            If Not dataRow.Item("incluir") Then
                                ' Only "TAG_Teclado" is ever assigned in this loop, so the
                                ' Keyboard images are the ones picked here.
                                Select Case tagDispositivo
                                    Case "TAG_CSV"
                                        imageKey = imgNodos.Csv_off
                                    Case "TAG_Biomini"
                                        imageKey = imgNodos.Biomini_off
                                    Case "TAG_Teclado"
                                        imageKey = imgNodos.Keyboard_off
                                End Select
                            Else
                                Select Case tagDispositivo
                                    Case "TAG_CSV"
                                        imageKey = imgNodos.Csv
                                    Case "TAG_Biomini"
                                        imageKey = imgNodos.Biomini
                                    Case "TAG_Teclado"
                                        imageKey = imgNodos.Keyboard
                                End Select
                            End If

                            ' For a device with id 5 and name "Entrada" the node key is "5" and
                            ' its Tag becomes "TAG_Teclado:5:Entrada".
                            tvMnuIzq.Nodes(0).Nodes(tipo).Nodes.Add(dataRow("id").ToString(), dataRow("nombre"), imageKey, imageKey)
                            tvMnuIzq.Nodes(0).Nodes(tipo).Nodes(dataRow("id").ToString()).Tag = tagDispositivo & ":" & dataRow("id").ToString & ":" & dataRow("nombre").ToString
                        Next
                    Next
                ElseIf ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema Then
                    tvMnuIzq.Nodes(0).Nodes.Add(LANG.GetTextoLang("tndSuprema"), LANG.GetTextoLang("tndSuprema"), 9, 9)
                    tvMnuIzq.Nodes(0).Nodes(LANG.GetTextoLang("tndSuprema")).Tag = LANG.GetTextoLang("tndSuprema")
                End If


            Case Secciones.Turno
                dataTbl = Turnos.CargarNombreTurnos()
                tvMnuIzq.ImageList = imglNodos
                ' Unlike the users branch, the default image here is the first image in the list.
                tvMnuIzq.ImageIndex = 0
                tvMnuIzq.Nodes.Add(LANG.GetTextoLang("tndTurno"), LANG.GetTextoLang("tndTurno"), imgNodos.Turnos, imgNodos.Turnos)
                tvMnuIzq.Nodes(0).Tag = LANG.GetTextoLang("tndTurno")

                Dim i As Integer = 0
                For Each dataRow In dataTbl.Rows
                    tvMnuIzq.Nodes(0).Nodes.Add(dataTbl.Rows(i).Item("idTurno").ToString(), dataRow("nombre"), imgNodos.TurnoItem, imgNodos.TurnoItem)
                    tvMnuIzq.Nodes(0).Nodes(dataTbl.Rows(i).Item("idTurno").ToString()).Tag = dataTbl.Rows(i).Item("idTurno").ToString()
                    i += 1
                Next

            Case Secciones.Calendario
                ' The calendar tree nests years, then departments, then each department's users;
                ' users without a department hang directly under the year, after the departments.
                dataTbl = Calendarios.CargarCalendarioGeneral()
                dataTbl2 = Departamentos.CargarNombreDepartamentos()

                tvMnuIzq.ImageList = imglNodos
                tvMnuIzq.ImageIndex = 0
                tvMnuIzq.Nodes.Add(LANG.GetTextoLang("tndCalendario"), LANG.GetTextoLang("tndCalendario"), 2, 2)
                tvMnuIzq.Nodes(0).Tag = LANG.GetTextoLang("tndCalendario")

                Dim i As Integer = 0 'Varaible para años
                Dim j As Integer = 0
                Dim iUsuario, iDept As Integer
                Dim anyo, sUser As String
                Dim sDept As String

                For Each dataRow In dataTbl.Rows

                    ' A year value Y gives key "YAnyo" and Tag "Anyo:Y"; i indexes the year nodes,
                    ' which are added under the root in row order.
                    tvMnuIzq.Nodes(0).Nodes.Add(dataTbl.Rows(i).Item("Anyo").ToString() & "Anyo", dataRow("Anyo"), 3, 3)
                    anyo = dataTbl.Rows(i).Item("Anyo").ToString()
                    tvMnuIzq.Nodes(0).Nodes(dataTbl.Rows(i).Item("Anyo").ToString() & "Anyo").Tag = "Anyo:" & anyo

                    ' j restarts for each year so Nodes(i).Nodes(j) is the department node just
                    ' added under this year.
                    j = 0
                    For Each dataRow2 In dataTbl2.Rows      'Añadimos los Departamentos al Calendario
                        iDept = dataTbl2.Rows(j).Item("nDepartmentIdn")     'Guardamos aquí solo los Deptos posibles a meter en el calendario
                        tvMnuIzq.Nodes(0).Nodes(i).Nodes.Add(iDept.ToString() & "Dept", dataRow2("sName"), imgNodos.Departamento, imgNodos.Departamento)
                        sDept = iDept.ToString()
                        ' For department 3 under year Y the Tag is "Dept:3:Y".
                        tvMnuIzq.Nodes(0).Nodes(i).Nodes(iDept.ToString() & "Dept").Tag = "Dept:" & sDept & ":" & anyo

                        'COMIENZO//AÑADIR LOS USUARIOS del Departamento al TREE.
                        '###########################START@TREEVIEW#########################################################
                        iUsuario = 0
                        ' Users are queried again for every department under every year, so the
                        ' same users repeat beneath each year node.
                        dataTbl3 = Usuarios.CargarNombreUsuariosPorDepart(iDept)
                        For Each dataRow3 In dataTbl3.Rows
                            tvMnuIzq.Nodes(0).Nodes(i).Nodes(j).Nodes.Add(dataTbl3.Rows(iUsuario).Item("nUserIdn").ToString() & "User", dataRow3("sUserName"), imgNodos.UsuarioItem, imgNodos.UsuarioItem)
                            sUser = dataTbl3.Rows(iUsuario).Item("nUserIdn").ToString()
                            ' User 12 in department 3 under year Y gets key "12User" and Tag
                            ' "User:12:3:Y".
                            tvMnuIzq.Nodes(0).Nodes(i).Nodes(j).Nodes(dataTbl3.Rows(iUsuario).Item("nUserIdn").ToString() & "User").Tag = "User:" & sUser & ":" & sDept & ":" & anyo
                            iUsuario = iUsuario + 1
                        Next
                        '###########################END@TREEVIEW##############################################################

                        j = j + 1
                    Next

                    'Incluimos los que no tienen Depto... 
                    iUsuario = 0
                    ' Department id 0 fetches the users with no department; they are added after
                    ' the department loop, so the j indexes used above were not shifted.
                    iDept = 0
                    ' The integer 0 is converted to the string "0", so these users get Tags like
                    ' "User:12:0:Y".
                    sDept = 0
                    dataTbl3 = Usuarios.CargarNombreUsuariosPorDepart(iDept)
                    For Each dataRow3 In dataTbl3.Rows
                        ' The "User" suffix matches the keys under departments, but these nodes
                        ' live in the year's own collection, so key lookups there do not collide.
                        Dim sKey As String = dataTbl3.Rows(iUsuario).Item("nUserIdn").ToString() & "User"
                        tvMnuIzq.Nodes(0).Nodes(i).Nodes.Add(sKey, dataRow3("sUserName"), imgNodos.UsuarioItem, imgNodos.UsuarioItem)
                        sUser = dataTbl3.Rows(iUsuario).Item("nUserIdn").ToString()
                        tvMnuIzq.Nodes(0).Nodes(i).Nodes(sKey).Tag = "User:" & sUser & ":" & sDept & ":" & anyo
                        iUsuario = iUsuario + 1
                    Next

                    '###########################END@TREEVIEW###########################################################

                    i = i + 1

                Next

            Case Secciones.ControlPresencia
                ' The presence-control and reports sections show only their root node, with no
                ' children.
                tvMnuIzq.Nodes.Add(LANG.GetTextoLang("tndControlPresencia"), LANG.GetTextoLang("tndControlPresencia"), imgNodos.ControlPresencia, imgNodos.ControlPresencia)
                tvMnuIzq.Nodes(0).Tag = LANG.GetTextoLang("tndControlPresencia")

            Case Secciones.Informes
                tvMnuIzq.Nodes.Add(LANG.GetTextoLang("tndInformes"), LANG.GetTextoLang("tndInformes"), imgNodos.Excel, imgNodos.Excel)
                tvMnuIzq.Nodes(0).Tag = LANG.GetTextoLang("tndInformes")

        End Select

        tvMnuIzq.Show()
        ' Opens the single root so its first level of children is visible when the section loads.
        tvMnuIzq.Nodes(0).Expand()

    End Sub

End Class
