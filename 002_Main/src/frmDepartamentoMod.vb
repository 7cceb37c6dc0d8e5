' Adds or edits one department record in TB_USER_DEPT, keyed by nDepartmentIdn, and optionally
' assigns a user to it as the responsible person. A constructor stores the mode and, for editing,
' the key. On load the form fills the user combo and, in edit mode, shows the stored record. On OK
' the name is checked for being empty or duplicated, then the record is updated or inserted and
' the chosen user assigned to it.
Imports System.Windows.Forms

Public Class frmDepartamentoMod

    Public Sub New(modo As Integer)
        MyBase.New()
        'This call is required by the Windows Form Designer
        InitializeComponent()

        'Add any initialization after the call to Initializecomponent 

        ini(modo)

    End Sub

    ''' <summary>
    ''' Sets the key after ini so edit mode can look up the existing record and its responsible user
    ''' when the form loads.
    ''' </summary>
    Public Sub New(modo As Integer, sValorPK As String)
        MyBase.New()
        'This call is required by the Windows Form Designer
        InitializeComponent()

        'Add any initialization after the call to Initializecomponent 

        ini(modo)

        valorPK = sValorPK

    End Sub

    ''' <summary>
    ''' Sets the mode, table name and key column that the load and save steps rely on.
    ''' </summary>
    Private Sub ini(modo As Integer)

        modoForm = modo

        TABLA = "TB_USER_DEPT"
        clavePK = "nDepartmentIdn"

    End Sub

    Private Sub frmDepartamentoMod_Load(sender As Object, e As EventArgs) Handles Me.Load
        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)

        ' Fills the combo before the record is shown, so the combo has its items when the record's
        ' values are displayed.
        Call cargarComboBox()

        Select Case modoForm
            Case Modo.Edicion
                Me.Text = LANG.GetTextoLang("titModificarDept")
                BDInterfazLink.ShowRegistroBD(Me, ObtenerRegistroPorPK(Nothing, myADO.tBDLista.Biostar), Nothing)
            Case Modo.Nuevo
                Me.Text = LANG.GetTextoLang("titAnyadirDept")
        End Select

    End Sub
    Private Sub cargarComboBox()
        Dim dtNotificables As DataTable
        Dim sIdResponsableDept As String

        ' New mode passes -1 because there is no department key yet, and Val turns the stored key
        ' text into a number for edit mode.
        If modoForm = Modo.Nuevo Then
            dtNotificables = Usuarios.CargarComboUsuarios(-1)
        Else
            dtNotificables = Usuarios.CargarComboUsuarios(Val(valorPK))
        End If

        cmbResponsableDept.DataSource = dtNotificables
        cmbResponsableDept.DisplayMember = "sUserName"
        cmbResponsableDept.ValueMember = "nUserIdn"

        If modoForm = Modo.Edicion Then
            sIdResponsableDept = Departamentos.ObtenerResposableDepartamento(valorPK)

            ' With no responsible user stored, the first item is selected instead.
            If sIdResponsableDept = "" Then
                cmbResponsableDept.SelectedIndex = 0
            Else
                cmbResponsableDept.SelectedValue = sIdResponsableDept
            End If
        Else
            cmbResponsableDept.SelectedIndex = 0
        End If

    End Sub
    Private Function validaForm() As Boolean
        Dim nombrePK As String

        If tbNombre.Text = "" Then
            MessageBox.Show(LANG.GetTextoLang("sMsgCampoVacio"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Else

            ' Passing the department's own key stops an edit that keeps the same name from
            ' counting as a duplicate; "-1" is passed for a new department, which has no key yet.
            If modoForm = Modo.Nuevo Then
                nombrePK = "-1"
            Else
                nombrePK = tbPK.Text
            End If

            If Departamentos.ExisteDepartamentoPorNombre(tbNombre.Text, nombrePK) Then
                MessageBox.Show(LANG.GetTextoLang("sMsgDepartamentoRepetido"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                Return True
            End If
        End If
    End Function

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click

        Dim nPKDept As Integer

        If validaForm() Then
            Select Case modoForm
                Case Modo.Edicion
                    ' A selected value of 0 means no user is assigned.
                    If cmbResponsableDept.SelectedValue <> 0 Then Usuarios.asignarDepartamentoUsuario(Me.cmbResponsableDept.SelectedValue, Val(tbPK.Text))
                    ActualizarRegistroPorPK(Nothing, myADO.tBDLista.Biostar)
                    MessageBox.Show(LANG.GetTextoLang("sMsgRegAct"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close()

                Case Modo.Nuevo
                    ' The department is inserted first, then its new key is read back by name;
                    ' validaForm has already rejected duplicate names.
                    InsertarRegistro(Nothing, myADO.tBDLista.Biostar)
                    nPKDept = Val(Departamentos.ObtenerPKPorNombre(tbNombre.Text))

                    If cmbResponsableDept.SelectedValue <> 0 Then Usuarios.asignarDepartamentoUsuario(Me.cmbResponsableDept.SelectedValue, nPKDept)
                    MessageBox.Show(LANG.GetTextoLang("sMsgRegAdd"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close()
            End Select
        End If
    End Sub

    Private Sub btCancelar_Click(sender As Object, e As EventArgs) Handles btCancelar.Click
        Me.Close()
    End Sub

End Class
