''' <summary>
''' Sets up a filter dialog: on load it defaults a date range ending today and fills the department
''' combo, topped by an extra entry with id 0 labelled with the localized text for sMsgTodos. Each
''' department selection reloads the worker combo with that department's users, keyed by nUserIdn
''' and shown by sUserName.
''' </summary>
Public Class frmFiltrosCtPresencia

    Private Sub frmFiltrosCtPresencia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtpHasta.Value = Today
        ' With dtpHasta on 15 March, dtpDesde becomes 16 February, so both ends together span one
        ' month.
        dtpDesde.Value = Today.AddMonths(-1).AddDays(1)
        cargarCombos()
    End Sub

    Private Sub cargarCombos()
        cmbDepartamento.ValueMember = "nDepartmentIdn"
        cmbDepartamento.DisplayMember = "sName"

        Dim dtDept As DataTable
        Dim drDept As DataRow
        dtDept = Departamentos.cargarArbolDept("0", Nothing)
        drDept = dtDept.NewRow()
        drDept.Item("nDepartmentIdn") = 0
        drDept.Item("sName") = LANG.GetTextoLang("sMsgTodos")
        dtDept.Rows.InsertAt(drDept, 0)
        cmbDepartamento.DataSource = dtDept

    End Sub

    Private Sub cmbDepartamento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDepartamento.SelectedIndexChanged
        ' The selected department id is passed as text, so the entry with id 0 is sent as "0".
        cmbTrabajador.DataSource = Departamentos.cargarUsuariosDepartamento(CStr(cmbDepartamento.SelectedValue))
        cmbTrabajador.ValueMember = "nUserIdn"
        cmbTrabajador.DisplayMember = "sUserName"
    End Sub

End Class
