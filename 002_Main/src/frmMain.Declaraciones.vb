' Holds the main form's shared enumerations together with small layout and lifecycle helpers. Two
' functions measure the lower and upper left panels by summing the heights of their buttons or
' link labels, and a third sets the title and task panel colours. Pressing help opens a new help
' window. Closing asks for confirmation unless the close is forced, and a completed close also
' closes the login form.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Declaraciones "
    Public Enum Secciones
        Usuario
        Dispositivo
        Turno
        Calendario
        ControlPresencia
        Informes
    End Enum

    Private Enum UsuarioDeptCols
        Nombre
        Departamento
    End Enum

    ''' <summary>
    ''' Members without explicit values are numbered from 0 in declaration order, so inserting or
    ''' reordering members shifts every later value.
    ''' </summary>
    Public Enum imgNodos
        Usuarios
        UsuarioItem
        Turnos
        TurnoItem
        Departamento
        Dispositivo
        ControlPresencia
        Excel
        Keyboard
        Biomini
        Csv
        Keyboard_off
        Biomini_off
        Csv_off
    End Enum

    Public Enum imgTareas
        nuevo
        transferir
        turnos
        edit
        borrar
        excel
        calendario
        configuracion
    End Enum

    Private Enum itemsCmsArbol
        añadir
        editar
        borrar
    End Enum

    ''' <summary>
    ''' One column per member, in the order the turn table's columns are read; the four segments
    ''' each repeat entry time, entry margin, exit time and exit margin.
    ''' </summary>
    Private Enum turnoTodoCols
        IdTurno
        Codigo
        Nombre
        Color
        ColorAux
        NumeroTramos
        Horas
        Tramo1HoraE
        Tramo1HorquillaE
        Tramo1HoraS
        Tramo1HorquillaS
        Tramo2HoraE
        Tramo2HorquillaE
        Tramo2HoraS
        Tramo2HorquillaS
        Tramo3HoraE
        Tramo3HorquillaE
        Tramo3HoraS
        Tramo3HorquillaS
        Tramo4HoraE
        Tramo4HorquillaE
        Tramo4HoraS
        Tramo4HorquillaS
    End Enum

    ''' <summary>
    ''' Posibles valores del campo 'iDeviceType
    ''' </summary>
    Public Enum tiposDispositivos
        ''' <summary>
        ''' Values are fixed explicitly, starting at 1, so they stay stable regardless of member
        ''' order.
        ''' </summary>
        suprema = 1
        biomini = 2
        teclado = 3
        csv = 4
    End Enum


#End Region

#Region " Barra Herramientas Panel Izquierdo "
    ''' <summary>
    ''' Only Button controls in the lower splitter's second panel count, and other control types add
    ''' nothing; an empty panel yields 0.
    ''' </summary>
    Private Function TamBotonesPanelIzquierdo() As Integer
        Dim Altura As Integer = 0

        For Each ctl As Control In spltAbajo.Panel2.Controls
            If TypeOf ctl Is Button Then
                Altura = Altura + ctl.Height
            End If
        Next

        TamBotonesPanelIzquierdo = Altura
    End Function
#End Region

#Region " Panel Izquierdo "
    Private Sub CrearPaneles()
        'Formatear Panel Titular
        pnTitMnuIzq.BackColor = Color.FromArgb(191, 219, 255)
        lbTitMnuIzq.ForeColor = Color.FromArgb(8, 55, 114)
        pnTarea.BackColor = Color.FromArgb(221, 236, 254)
        lbTarea.ForeColor = Color.FromArgb(8, 55, 114)
    End Sub
#End Region

#Region " Panel Tareas "
    ''' <summary>
    ''' Each LinkLabel counts as twice its height, and the task header panel is added once; for
    ''' example, three links of 17 px and a 25 px header give 3 × 34 + 25 = 127.
    ''' </summary>
    Private Function TamPanelTareas() As Integer
        Dim Altura As Integer = 0

        For Each ctlAux As Control In spltArriba.Panel2.Controls
            If TypeOf ctlAux Is LinkLabel Then
                Altura = Altura + (ctlAux.Height * 2)
            End If
        Next

        Altura = Altura + pnTarea.Height

        TamPanelTareas = Altura
    End Function
#End Region

#Region " Events "

    Private Sub frmMain_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' A new, modeless help window is created on each request, so repeated requests open
        ' separate windows.
        Dim frmAyuda As New frmAyuda

        frmAyuda.Show()
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' A forced close (cierreOblitagorio) neither asks nor can be cancelled. Otherwise answering
        ' No cancels the close, so FormClosed below never runs and the login window stays open.
        If Not cierreOblitagorio AndAlso MessageBox.Show(LANG.GetTextoLang("sMsgCerrarApp"), Aplicacion.APPName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            e.Cancel = True
        End If

    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Reached only after the close was confirmed or forced above.
        frmLogin.Close()

    End Sub

#End Region

End Class
