''' <summary>
''' Edits or creates an operator record, with the key column fixed in ini, and is shown in edit or
''' new mode depending on the constructor argument. On load it fills the controls, reads the
''' existing row in edit mode, and then builds the privilege combo from Admin.cargarComboAdmin. On
''' OK, validaForm checks the inputs, then the chosen privilege and an MD5 hash of the password are
''' copied into hidden fields before the row is updated or inserted. New users also get a language
''' entry.
''' </summary>
Public Class frmAdministracionMod

    ''' <summary>
    ''' Column positions in the table from Admin.cargarComboAdmin: 0 holds the privilege value, 1
    ''' the text key that LANG translates.
    ''' </summary>
    Private Enum comboAdmin
        privilege
        descripcion
    End Enum

    ''' <summary>
    ''' Combo item that displays the translated description through ToString while keeping the raw
    ''' privilege value for saving.
    ''' </summary>
    Public Class ValueDescriptionPair
        Public value As Object
        Public description As String
        Public Sub New(ByVal newValue As Object, ByVal newDescription As String)
            value = newValue
            description = newDescription
        End Sub
        Public Overrides Function ToString() As String
            Return description
        End Function
    End Class

    Public Sub New(ByVal modo As Integer)
        InitializeComponent()
        ini(modo)
    End Sub

    Public Sub New(ByVal modo As Integer, ByVal sValorPK As String)
        InitializeComponent()
        ini(modo)
        valorPK = sValorPK
    End Sub

    ''' <summary>
    ''' Shared by both constructors so the mode, table and key column are set before Load runs.
    ''' </summary>
    Private Sub ini(ByVal modo As Integer)
        modoForm = modo
        TABLA = "TB_OPERATOR"
        clavePK = "sUserId"
    End Sub

    Private Sub frmAdministracionMod_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)

        Select Case modoForm
            Case BDInterfazLink.Modo.Edicion
                Me.Text = LANG.GetTextoLang("sMsgModificarAdmin")
                ' Runs before cargarCombobox so tbPrivilege already holds the stored level when
                ' the combo selection is set.
                BDInterfazLink.ShowRegistroBD(Me, ObtenerRegistroPorPK(Nothing, myADO.tBDLista.CynoLin), Nothing)
                tbPK.ReadOnly = True
                ' The stored password is not shown, and validaForm requires both password boxes,
                ' so saving an edit always means typing the password again.
                tbPassword.Text = ""
                tbPassword.Focus()

            Case BDInterfazLink.Modo.Nuevo
                Me.Text = LANG.GetTextoLang("sMsgAnyadirAdmin")
        End Select
        cargarCombobox()
    End Sub

    Private Sub cargarCombobox()
        Dim descripcion As String
        Dim p(1) As Object
        Dim dt As DataTable = Admin.cargarComboAdmin()
        For Each fila As DataRow In dt.Rows
            p(comboAdmin.privilege) = fila(comboAdmin.privilege)
            descripcion = LANG.GetTextoLang(fila(comboAdmin.descripcion))
            cmbNivelAdmin.Items.Add(New ValueDescriptionPair(p(comboAdmin.privilege), descripcion))
        Next
        ' Privilege n selects item n-1, so "3" selects index 2. Empty text, as in new mode,
        ' selects the first item.
        cmbNivelAdmin.SelectedIndex = If(tbPrivilege.Text = "", 0, CInt(tbPrivilege.Text) - 1)
    End Sub

    ''' <summary>
    ''' Checks run in order, so a blank field is reported before a password mismatch.
    ''' </summary>
    Private Function validaForm() As Boolean
        If tbPK.Text = "" Or cmbNivelAdmin.Text = "" Or tbPassword.Text = "" Or tbPassword2.Text = "" Then
            MessageBox.Show(LANG.GetTextoLang("sMsgCampoVacio"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        If tbPassword.Text <> tbPassword2.Text Then
            MessageBox.Show(LANG.GetTextoLang("sMsgPassword"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True
    End Function

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        If validaForm() Then
            tbPrivilege.Text = CStr(CType(cmbNivelAdmin.SelectedItem, ValueDescriptionPair).value)
            ' Only the hash is placed in tbPass. The plain password stays in tbPassword.
            tbPass.Text = Admin.getMD5(tbPassword.Text)
            Select Case modoForm
                Case BDInterfazLink.Modo.Edicion
                    ActualizarRegistroPorPK(Nothing, myADO.tBDLista.CynoLin)
                    MessageBox.Show(LANG.GetTextoLang("sMsgRegAct"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Close()
                Case BDInterfazLink.Modo.Nuevo
                    InsertarRegistro(Nothing, myADO.tBDLista.CynoLin)
                    ' Stores the current application language for the new user id.
                    Idioma.insertarRegistro(tbPK.Text, LANG.LangApp)
                    MessageBox.Show(LANG.GetTextoLang("sMsgRegAdd"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Close()
            End Select

        End If
    End Sub

    Private Sub btCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancelar.Click
        Me.Close()
    End Sub

    Private Sub frmAdministracionMod_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        Dim h As New frmAyuda
        h.Show()
    End Sub

End Class
