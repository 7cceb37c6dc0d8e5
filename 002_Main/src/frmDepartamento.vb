''' <summary>
''' Lists departments in a grid and lets the user add, edit or delete them through
''' frmDepartamentoMod dialogs. Entering a grid row stores its key in sPK, and the edit and delete
''' buttons act on that key, so they follow the current row. After each dialog closes or a delete
''' runs, the grid is reloaded from Departamentos and restyled. A department that Departamentos
''' reports as still having users is not deleted.
''' </summary>
Public Class frmDepartamento
    ''' <summary>
    ''' Key of the row last entered in the grid, read as text from the id column.
    ''' </summary>
    Private sPK As String

    ''' <summary>
    ''' Column indexes into the grid, so the loaded table must have id first and name second.
    ''' </summary>
    Private Enum gridDept
        id
        nombre
    End Enum

    Private Sub frmDepartamento_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CargarTextoControles(Me, diccLANG, Nothing)
        Text = LANG.GetTextoLang("frmDepartamento")

        ' Only the gestor role loses the add, modify and delete buttons.
        Select Case Rol
            Case Aplicacion.roles.gestor
                btAnyadirDept.Enabled = False
                btModificarDept.Enabled = False
                btBorrarDept.Enabled = False
        End Select

        cargarGridDept()
        estiloGridDept()
    End Sub

    Private Sub cargarGridDept()
        Dim dtDept As DataTable

        dtDept = Departamentos.CargarNombreDepartamentos
        dgvDepartamento.DataSource = dtDept
        ' Mono makes new columns each time DataSource is set, so the style is applied again.
        estiloGridDept()
    End Sub

    Private Sub estiloGridDept()
        dgvDepartamento.Columns(gridDept.id).HeaderText = LANG.GetTextoLang("gvcIdDept")
        dgvDepartamento.Columns(gridDept.id).Width = 50
        dgvDepartamento.Columns(gridDept.nombre).HeaderText = LANG.GetTextoLang("gvcNombreDept")
    End Sub

    Private Sub btAnyadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAnyadirDept.Click
        Dim mDPTO As New frmDepartamentoMod(Modo.Nuevo)

        mDPTO.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        mDPTO.Dispose()
        cargarGridDept()
    End Sub

    Private Sub btModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btModificarDept.Click
        Dim mDPTO As New frmDepartamentoMod(Modo.Edicion, sPK)

        mDPTO.ShowDialog()
        mDPTO.Dispose()
        cargarGridDept()
    End Sub

    Private Sub btBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBorrarDept.Click
        Dim vDT As DataTable
        Dim mSN As String
        Dim iRes As Integer
        Dim ctrlAnt As Control
        ' This dialog is never shown; it only supplies BorrarRegistroPorPK. It is disposed at the
        ' end on both branches.
        Dim mDPTO As New frmDepartamentoMod(Modo.Edicion, sPK)

        If Departamentos.HayUsuariosEnDept(sPK) Then
            MessageBox.Show(LANG.GetTextoLang("sMsgNoBorrarDept"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            vDT = Main.Departamentos.CargarNombrePorPK(sPK)
            mSN = vDT.Rows(0).Item(0)

            iRes = MessageBox.Show(LANG.GetTextoLang("sMsgBorrar") & " " & mSN & "?", APPName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            If iRes = Windows.Forms.DialogResult.OK Then
                mDPTO.BorrarRegistroPorPK(sPK, ctrlAnt, myADO.tBDLista.Biostar)
            End If

            ' The grid is reloaded whether the user confirmed or cancelled.
            cargarGridDept()
        End If
        mDPTO.Dispose()
    End Sub

    Private Sub btCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCerrar.Click
        Me.Close()
    End Sub

    Private Sub dgvDepartamento_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDepartamento.RowEnter
        Dim dgvDept As DataGridView

        dgvDept = sender
        ' RowEnter fires as the current row changes, so sPK always matches the row the buttons
        ' will act on.
        sPK = dgvDept.Rows.Item(e.RowIndex).Cells(gridDept.id).Value.ToString
    End Sub
End Class
