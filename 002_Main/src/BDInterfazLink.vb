Imports System.Globalization
Imports System.Windows
Imports System.Windows.Forms
Imports ctlIng

''' <summary>
''' Links data-aware controls (tbBD, rbBD, chkBD, cmbBD) to table columns through BDCampo. Every
''' routine walks form.Controls, or control.Controls when a container is passed, so a caller can
''' limit the work to one part of the form.
''' </summary>
Module BDInterfazLink

    ''' <summary>
    ''' Tipo de control DataLink
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ctlTipo
        Panel
        SplitContainer
        GroupBox
    End Enum

    Public Enum Modo
        Vista
        Edicion
        Nuevo
    End Enum

    ''' <summary>
    ''' Primary-key column name. CrearDiccCamposBD empties it, so each form's own key is looked up
    ''' once and the nested containers reuse it.
    ''' </summary>
    Dim sNombrePK As String

    ''' <summary>
    ''' Diccionario con la configuración de la tabla (campos, tipos, valores)
    ''' </summary>
    ''' <remarks></remarks>
    Dim dicc As New Dictionary(Of String, tBD)

    ''' <summary>
    ''' Rellenar diccCamposBD recorriendo los objetos del Form y guardando su valor en la estructura (campo, valor, tipo)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RellenarDiccCamposBD(ByRef form As Form,
                                     Optional ByRef control As Control = Nothing)
        Dim col As Control.ControlCollection

        If control Is Nothing Then
            col = form.Controls
        Else
            col = control.Controls
        End If

        If sNombrePK = "" Then
            sNombrePK = ObtenerNombrePK(form, control)
        End If

        For Each objeto As Control In col
            If TypeOf objeto Is tbBD Then
                Dim tb As tbBD = DirectCast(objeto, tbBD)

                If Not tb.BDAutonumeric Then 'El campo autonuméric no es modificable y por tanto no se tiene en cuenta para la inserción
                    ' A text box is collected when the user changed it, when it is the key column,
                    ' or when its column rejects NULL. Other unchanged boxes are left out, so an
                    ' INSERT omits their columns and an UPDATE does not touch them.
                    If tb.BDValorModificado Or tb.BDCampo = sNombrePK Or tb.BDAllowNull = False Then
                        Dim nValueBDCampo As tBD
                        ' Order matters here. Edited or non-empty text wins, then the default
                        ' value for NOT NULL columns, then the marker "NULL". The SQL builders
                        ' turn that marker into Null, so a box whose text is literally NULL is
                        ' also written as Null.
                        If tb.BDValorModificado Then 'Si el usuario ha modificado el control
                            tb.BDValue = tb.Text
                        ElseIf tb.Text <> "" Then
                            tb.BDValue = tb.Text
                        ElseIf Not tb.BDAllowNull Then
                            tb.BDValue = tools.NZ(tb.BDDefaultValue)
                        Else
                            tb.BDValue = "NULL"
                        End If
                        nValueBDCampo.tipo = tb.BDTipo
                        nValueBDCampo.value = tb.BDValue 'valor contenido en la lista de los objetos
                        ' Dictionary.Add throws ArgumentException if two collected controls share
                        ' a BDCampo.
                        dicc.Add(tb.BDCampo, nValueBDCampo) 'Añadimos el elemento <campo, valor> de cada item de la lista al diccionario
                    End If
                End If
            ElseIf TypeOf objeto Is rbBD Then
                Dim rb As rbBD = DirectCast(objeto, rbBD)

                ' Only the checked button contributes, so several buttons of one group can share a
                ' column.
                If rb.BDCampo <> "" And rb.Checked Then
                    Dim nValueBDCampo As New tBD
                    nValueBDCampo.tipo = rb.BDTipo
                    nValueBDCampo.value = rb.BDValue
                    dicc.Add(rb.BDCampo, nValueBDCampo)
                End If
            ElseIf TypeOf objeto Is chkBD Then
                Dim chk As chkBD = DirectCast(objeto, chkBD)

                If chk.BDCampo <> "" Then
                    Dim nValueBDCampo As New tBD
                    nValueBDCampo.tipo = chk.BDTipo
                    ' Checked becomes 1, unchecked becomes 0.
                    nValueBDCampo.value = Convert.ToInt16(chk.Checked)
                    dicc.Add(chk.BDCampo, nValueBDCampo)
                End If
            ElseIf TypeOf objeto Is cmbBD Then
                Dim cmb As cmbBD = DirectCast(objeto, cmbBD)

                If cmb.BDCampo <> "" Then
                    Dim nValueBDCampo As New tBD
                    nValueBDCampo.tipo = cmb.BDTipo
                    nValueBDCampo.value = cmb.SelectedValue
                    dicc.Add(cmb.BDCampo, nValueBDCampo)
                End If
            End If

            ' Only TabPage, Panel and GroupBox children are searched. Controls inside any other
            ' container are not collected.
            If TypeOf objeto Is TabPage Then  'Si es un TabPage llamamos de nuevo al recursivo para rellenar el diccCamposBD recursiva con las tabPages dentro de tabControl
                RellenarDiccCamposBD(form, objeto)
            ElseIf TypeOf objeto Is Panel Then   'Si es un Panel llamamos de nuevo al recursivo para rellenar el diccCamposBD con los controles del Panel
                RellenarDiccCamposBD(form, objeto)
            End If
            If TypeOf objeto Is GroupBox Then    'Si es un GroupBox llamamos de nuevo al recursivo para rellenar el diccCamposBD con los controles del GroupBox
                RellenarDiccCamposBD(form, objeto)
            End If

        Next
    End Sub

    ''' <summary>
    ''' Devuelve un diccionart con todos los componentes y su informacion para rellenar la BD
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CrearDiccCamposBD(ByRef form As Form,
                                       Optional ByRef control As Control = Nothing) As Dictionary(Of String, tBD)
        ' dicc is shared at module level. The returned dictionary is the same instance and is
        ' emptied by the next call, so finish with it first.
        dicc.Clear()
        sNombrePK = ""
        RellenarDiccCamposBD(form, control)
        Return dicc
    End Function

    ''' <summary>
    ''' Devuelve el literal SQL de un valor numérico
    ''' </summary>
    Private Function LiteralNumerico(valor As Object) As String
        ' Invariant culture is used on both sides so the separator is always a dot, whatever the
        ' machine locale. For example "1e3" is written as 1000. Text that does not parse, such as
        ' "", comes back quoted with its quotes doubled.
        Dim sValor As String = Convert.ToString(valor, CultureInfo.InvariantCulture)
        Dim d As Decimal
        If Decimal.TryParse(sValor, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then
            Return d.ToString(CultureInfo.InvariantCulture)
        End If
        Return "'" & Replace(sValor, "'", "''") & "'"
    End Function

    'Muestra toda la informacion de un registro en los controles que esta vinculada
    Public Sub ShowRegistroBD(ByRef form As Form,
                                ByRef dt As DataTable,
                       Optional ByRef control As Control = Nothing)
        Dim col As Control.ControlCollection

        Select Case control Is Nothing
            Case True
                col = form.Controls
            Case Else
                col = control.Controls
        End Select

        ' Held True while values are loaded, so these assignments are not taken as user changes.
        ' An exception before the end leaves it True.
        ctlIng.All.bBloqueaControles = True 'BLOQUEAMOS LAS DEFINICIONES DE LAS VARIABLES DE LOS CONTROLES SI SE PRODUCE ALGÚN CAMBIO DE SU VALOR
        For Each objeto As Control In col

            If TypeOf objeto Is tbBD Then
                Dim tb As tbBD = DirectCast(objeto, tbBD)
                If tb.BDCampo <> "" Then 'GUARDAMOS EN EL TEXT.TEXT DEL OBJETO EL VALOR ENCONTRADO EN CAMPO BD TEXT.BDCAMPO
                    ' Only row 0 is read. dt needs at least one row and a column for every
                    ' BDCampo, or this throws.
                    tb.Text = dt.Rows(0)(tb.BDCampo).ToString 'SE RECOJE EL PRIMER VALOR DEL CAMPO DE LA BBDD
                End If
            End If

            If TypeOf objeto Is rbBD Then
                Dim rb As rbBD = DirectCast(objeto, rbBD)
                If Not rb.BDCampo Is Nothing Then
                    ' BDValue 1 marks the button for a true column, any other value the button for
                    ' a false one. A NULL column gives "", so neither button is checked.
                    If rb.BDTipo = rbBD.tBDTipo.Booleano Then
                        If rb.BDValue = 1 Then
                            rb.Checked = (dt.Rows(0)(rb.BDCampo).ToString = "True")
                        Else
                            rb.Checked = (dt.Rows(0)(rb.BDCampo).ToString = "False")
                        End If
                    Else
                        'cuando el valor del radiobutton en la BD es igual al valor del control marcamos el radiobutton que corresponde
                        If rb.BDValue = dt.Rows(0)(rb.BDCampo).ToString Then
                            rb.Checked = True
                        End If

                    End If
                End If
            End If

            If TypeOf objeto Is chkBD Then
                Dim chk As chkBD = DirectCast(objeto, chkBD)
                If Not chk.BDCampo Is Nothing Then
                    ' The value is converted to Boolean, and a NULL column leaves the box unchecked.
                    chk.Checked = tools.NZERO(dt.Rows(0)(chk.BDCampo))
                End If
            End If

            If TypeOf objeto Is cmbBD Then
                Dim cmb As cmbBD = DirectCast(objeto, cmbBD)
                If Not cmb.BDCampo Is Nothing Then
                    cmb.SelectedValue = dt.Rows(0)(cmb.BDCampo).ToString
                End If
            End If

            ' Loading descends only into GroupBox and Panel, not TabPage.
            If TypeOf objeto Is GroupBox Then
                ShowRegistroBD(form, dt, objeto) 'Si es un GroupBox llamamos de nuevo al recursivo para mostrar el registro en los controles del gb
            End If

            If TypeOf objeto Is Panel Then
                ShowRegistroBD(form, dt, objeto) 'Si es un Panel llamamos de nuevo al recursivo para mostrar el registro en los controles del Panel
            End If
        Next

        ctlIng.All.bBloqueaControles = False
    End Sub

    ''' <summary>
    ''' Recorre los controles de la pantalla y encuentra los controles de texto (tbText) para limpiarlos.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LimpiarControles(ByRef form As Form,
                                Optional ByRef control As Control = Nothing)
        Dim coll As Control.ControlCollection

        Select Case control Is Nothing
            Case True
                coll = form.Controls
            Case Else
                coll = control.Controls
        End Select

        For Each objeto As Control In coll
            ' There is no recursion here, so only direct children are cleared.
            If TypeOf objeto Is tbBD Then '§--INSERCIÓN-------------------------------------------------------------------------------
                objeto.Text = ""
            End If
        Next
    End Sub

    ''' <summary>
    ''' Recorre los controles de la pantalla y hace los controles de texto (tbText) READ ONLY en búsqueda.
    ''' Recursivo por si los texbox están dentro de otros controles (panels, etc.)
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ControlesReadOnly(ByRef form As Form,
                                 Optional bReadOnly As Boolean = True,
                                 Optional ByRef control As Control = Nothing)
        Dim coll As Control.ControlCollection

        Select Case control Is Nothing
            Case True
                coll = form.Controls
            Case Else
                coll = control.Controls
        End Select

        For Each objeto As Control In coll
            ' GroupBox and Panel are recursed into. Buttons and grids are disabled in read-only mode
            ' and enabled otherwise.
            If TypeOf objeto Is tbBD Then
                Dim tb As tbBD = DirectCast(objeto, tbBD)
                tb.ReadOnly = bReadOnly
            End If

            If TypeOf objeto Is GroupBox Or TypeOf objeto Is Panel Then
                ControlesReadOnly(form, bReadOnly, objeto) 'Si es un GroupBox llamamos de nuevo al recursivo para cambiar los tbText del gb
            End If

            If TypeOf objeto Is DataGridView Then
                Dim dgv As DataGridView = CType(objeto, DataGridView)
                dgv.Enabled = Not bReadOnly
            End If

            If TypeOf objeto Is Button Then
                Dim btn As Button = CType(objeto, Button)
                btn.Enabled = Not bReadOnly
            End If
        Next
    End Sub

    ''' <summary>
    ''' Devuelve True si se ha modificado algún control
    ''' </summary>
    ''' <param name="form"></param>
    ''' <param name="control"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ControlesModificados(form As Form, Optional ByRef control As Control = Nothing) As Boolean
        Dim coll As Control.ControlCollection

        Select Case control Is Nothing
            Case True
                coll = form.Controls
            Case Else
                coll = control.Controls
        End Select

        ' GroupBox and Panel children are checked as well.
        For Each objeto As Control In coll
            If TypeOf objeto Is tbBD Then
                Dim tb As tbBD = CType(objeto, tbBD)
                If tb.BDValorModificado Then
                    Return True
                End If
            End If
            If (TypeOf objeto Is GroupBox Or TypeOf objeto Is Panel) AndAlso ControlesModificados(form, objeto) Then
                Return True
            End If


        Next
        Return False
    End Function


    ''' <summary>
    ''' Inserta en la tabla de la BD el registro recogido en el formulario segun la diccionario de campos
    ''' </summary>
    ''' <param name="form"></param>
    ''' <param name="control"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function InsertarRegistro(ByRef form As Form,
                                     Tabla As String,
                            Optional ByRef control As Control = Nothing,
                            Optional ByRef BDConexion As tBDLista = tBDLista.CynoLin) As Boolean

        Dim col As Control.ControlCollection

        Select Case control Is Nothing
            Case True
                col = form.Controls
            Case Else
                col = control.Controls
        End Select

        ' Column names and values are built by two passes over the same unmodified dictionary.
        ' Their order therefore matches, and each value lines up with its column.
        Dim dic As Dictionary(Of String, tBD) = CrearDiccCamposBD(form, control)

        Dim sSQL As String = "INSERT INTO " & Tabla

        sSQL &= "("
        Dim i As Integer = 0
        For Each entry In dic 'recorremos el diccionario y movemos sus elementos a la BBDD
            If i >= 1 Then
                sSQL &= ","
            End If
            sSQL &= entry.Key
            i += 1
        Next
        sSQL &= ")"

        sSQL &= " VALUES ("
        i = 0
        For Each entry In dic 'recorremos el diccionario y movemos sus elementos a la BBDD
            Dim tb As tBD = entry.Value
            If i >= 1 Then
                sSQL &= ","
            End If

            If tb.value <> "NULL" Then
                Select Case tb.tipo
                    Case tBDTipo.Numérico : sSQL &= LiteralNumerico(tb.value)
                    Case tBDTipo.Texto : sSQL &= "'" & Replace(tb.value, "'", "''") & "'"
                    ' The date text is parsed with the current culture, then written as yyyyMMdd
                    ' HH:mm:ss. SQL Server reads that form the same way under any language or
                    ' date-format setting.
                    Case tBDTipo.Fecha : sSQL &= "'" & Format(Convert.ToDateTime(tb.value), "yyyyMMdd HH:mm:ss") & "'"
                    ' A chkBD value of 0 or 1 is written as a bare number.
                    Case tBDTipo.Booleano : sSQL &= LiteralNumerico(tb.value)
                End Select
            Else 'Caso en que el valor es null
                sSQL &= "Null"
            End If
            i += 1
        Next
        sSQL &= ")"

        Return RunSQL(sSQL, BDConexion)
    End Function

    Public Function ActualizarRegistroPorPK(ByRef form As Form,
                                                       Tabla As String,
                                              Optional ByRef control As Control = Nothing,
                                              Optional BDConexion As tBDLista = tBDLista.CynoLin) As Boolean
        Dim col As Control.ControlCollection

        Select Case control Is Nothing
            Case True
                col = form.Controls
            Case Else
                col = control.Controls
        End Select

        Dim sPK As String = ObtenerNombrePK(form, control)
        ' ObtenerTipoPK returns the enum as its numeric text, and CInt turns it back into tBDTipo.
        Dim sTipoPK As tBDTipo = CInt(ObtenerTipoPK(form, control))
        Dim sValorPK As String = ObtenerValorPK(form, control)

        Dim dic As Dictionary(Of String, tBD) = CrearDiccCamposBD(form, control)
        Dim sSQL As String = "UPDATE " & Tabla

        sSQL &= " SET "
        Dim i As Integer = 0
        For Each entry In dic
            Dim tb As tBD = entry.Value

            ' The key column is always in the dictionary (see RellenarDiccCamposBD). It is skipped
            ' here so the key is never rewritten, and it is used only in the WHERE clause.
            If Not entry.Key = sPK Then
                If i >= 1 Then
                    sSQL &= ","
                End If

                If tb.value <> "NULL" Then
                    sSQL &= entry.Key & "="
                    Select Case tb.tipo
                        Case tBDTipo.Numérico : sSQL &= LiteralNumerico(tb.value)
                        Case tBDTipo.Texto : sSQL &= "'" & Replace(tb.value, "'", "''") & "'"
                        Case tBDTipo.Fecha : sSQL &= "'" & Format(Convert.ToDateTime(tb.value), "yyyyMMdd HH:mm:ss") & "'"
                        ' A chkBD value of 0 or 1 is written as a bare number.
                        Case tBDTipo.Booleano : sSQL &= LiteralNumerico(tb.value)
                    End Select
                Else
                    sSQL &= entry.Key & "=Null"
                End If
                i += 1
            End If
        Next

        ' A numeric key is written unquoted. Any other key type is quoted with its quotes doubled.
        Select Case sTipoPK
            Case tBDTipo.Numérico : sSQL &= " WHERE " & sPK & "=" & LiteralNumerico(sValorPK)
            Case Else : sSQL &= " WHERE " & sPK & "='" & Replace(sValorPK, "'", "''") & "'"
        End Select

        Return RunSQL(sSQL, BDConexion)
    End Function

    Public Function BorrarRegistroPorPK(ByRef form As Form,
                                                   Tabla As String,
                                                   valorPK As String,
                                          Optional ByRef control As Control = Nothing,
                                          Optional BDConexion As tBDLista = tBDLista.CynoLin) As Boolean
        Dim col As Control.ControlCollection

        Select Case control Is Nothing
            Case True
                col = form.Controls
            Case Else
                col = control.Controls
        End Select

        ' The key value comes from the valorPK parameter. Only the key column's name and type are
        ' read from the form.
        Dim sPK As String = ObtenerNombrePK(form, control)
        Dim sTipoPK As tBDTipo = CInt(ObtenerTipoPK(form, control))

        Dim sSQL As String = "DELETE FROM " & Tabla

        Select Case sTipoPK
            Case tBDTipo.Numérico : sSQL &= " WHERE " & sPK & "=" & LiteralNumerico(valorPK)
            Case Else : sSQL &= " WHERE " & sPK & "='" & Replace(valorPK, "'", "''") & "'"
        End Select

        Return RunSQL(sSQL, BDConexion)
    End Function

    Public Function ObtenerNombrePK(ByRef form As Form,
                           Optional ByRef control As Control = Nothing) As String
        Dim col As Control.ControlCollection

        If control Is Nothing Then
            col = form.Controls
        Else
            col = control.Controls
        End If


        Dim tb As tbBD

        ' This searches all descendants, and the first match wins. No tbPK makes (0) throw
        ' IndexOutOfRangeException, and a tbPK that is not a tbBD fails the cast.
        tb = col.Find("tbPK", True)(0)
        Return tb.BDCampo
    End Function

    Public Function ObtenerTipoPK(ByRef form As Form,
                         Optional ByRef control As Control = Nothing) As String
        Dim col As Control.ControlCollection

        If control Is Nothing Then
            col = form.Controls
        Else
            col = control.Controls
        End If

        Dim tb As tbBD

        ' As in ObtenerNombrePK, every descendant is searched, so tbPK may sit inside a container.
        tb = col.Find("tbPK", True)(0)
        Return tb.BDTipo
    End Function

    Public Function ObtenerValorPK(ByRef form As Form,
                          Optional ByRef control As Control = Nothing) As String
        Dim col As Control.ControlCollection

        If control Is Nothing Then
            col = form.Controls
        Else
            col = control.Controls
        End If

        Dim tb As tbBD

        tb = col.Find("tbPK", True)(0)
        Return tb.Text
    End Function

    ''' <summary>
    ''' Pone el texto al titulo de los contorles segun el idioma seleccionado a partir de los datos del diccLang
    ''' </summary>
    ''' <param name="form"></param>
    ''' <param name="diccLang"></param>
    ''' <param name="control"></param>
    ''' <remarks></remarks>
    Public Sub CargarTextoControles(ByRef form As Form,
                                    ByRef diccLang As Dictionary(Of String, LANG.tLANG),
                           Optional control As Control = Nothing)
        Dim col As Control.ControlCollection

        Select Case control Is Nothing
            Case True
                col = form.Controls
            Case Else
                col = control.Controls
        End Select

        For Each ctrl As Control In col

            ' Hidden controls, and controls with any Tag, are skipped together with their
            ' children. Visible is False while any parent is hidden, so calling this before the
            ' form is shown translates nothing.
            If ctrl.Visible And ctrl.Tag Is Nothing Then

                ' A SplitContainer's children are its panels, which are Panel, so they are
                ' recursed into as well.
                If TypeOf ctrl Is TabControl Or TypeOf ctrl Is TabPage Or TypeOf ctrl Is Panel Or TypeOf ctrl Is SplitContainer Or TypeOf ctrl Is GroupBox Then
                    ' A missing key throws KeyNotFoundException, and the control keeps its
                    ' design-time caption. A LangApp other than ES, EN or CAT also leaves the text
                    ' unchanged.
                    Try
                        Dim tAux As LANG.tLANG = diccLang(ctrl.Name)
                        Select Case LANG.LangApp
                            Case "ES" : ctrl.Text = tAux.ES
                            Case "EN" : ctrl.Text = tAux.EN
                            Case "CAT" : ctrl.Text = tAux.CAT
                        End Select
                    Catch ex As Exception

                    End Try
                    'Si el elemento es un GB, un panel o un Splitcontainer o tabPage, va a recorrer los elementos dentro de este para seguir cambiando los idiomas
                    CargarTextoControles(form, diccLang, ctrl)

                ElseIf TypeOf ctrl Is Button Or TypeOf ctrl Is Label Or TypeOf ctrl Is CheckBox Or TypeOf ctrl Is RadioButton Then
                    Try
                        Dim tAux As LANG.tLANG = diccLang(ctrl.Name)
                        Select Case LANG.LangApp
                            Case "ES" : ctrl.Text = tAux.ES
                            Case "EN" : ctrl.Text = tAux.EN
                            Case "CAT" : ctrl.Text = tAux.CAT
                        End Select
                    Catch
                    End Try
                End If

            End If
        Next

    End Sub


End Module
