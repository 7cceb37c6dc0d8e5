''' <summary>
''' Base form that holds a table name, its primary key column and a key value, and passes itself to
''' the BDInterfazLink routines for insert, update and delete on TABLA. The modoForm property
''' exposes a BDInterfazLink.Modo value as an Integer and converts it in both directions.
''' ObtenerRegistroPorPK builds the condition for myADO.getTable on the chosen connection, which is
''' Biostar by default. When ObtenerTipoPK returns "0", the key is treated as text and quoted with
''' its single quotes doubled, so O'Brien becomes 'O''Brien'. Otherwise valorPK must parse as an
''' invariant-culture decimal, where surrounding spaces, a sign and a point are allowed, so " -12.50
''' " becomes -12.50, and any other value throws ArgumentException. The flags gModificado and
''' gGuardado are left for derived forms.
''' </summary>
Public Class frmLinkTableBase
    Protected gModificado As Boolean
    Protected gGuardado As Boolean


    Private _modoForm As BDInterfazLink.Modo
    Public Property modoForm() As Integer
        Get
            Return CInt(_modoForm)
        End Get
        Set(value As Integer)
            _modoForm = CType(value, BDInterfazLink.Modo)
        End Set
    End Property

    Private _TABLA As String
    Public Property TABLA() As String
        Get
            Return _TABLA
        End Get
        Set(value As String)
            _TABLA = value
        End Set
    End Property

    Private _clavePK As String
    Public Property clavePK() As String
        Get
            Return _clavePK
        End Get
        Set(value As String)
            _clavePK = value
        End Set
    End Property

    Private _valorPK As String
    Public Property valorPK() As String
        Get
            Return _valorPK
        End Get
        Set(value As String)
            _valorPK = value
        End Set
    End Property



    Public Function ObtenerRegistroPorPK(Optional ByRef control As Control = Nothing, Optional ByVal BDConexion As myADO.tBDLista = myADO.tBDLista.Biostar) As DataTable
        If BDInterfazLink.ObtenerTipoPK(Me, control) = "0" Then
            'Es CAD
            Return myADO.getTable(Me.TABLA, Me.clavePK & "='" & Replace(Me.valorPK, "'", "''") & "'", BDConexion)
        Else
            Dim numPK As Decimal
            If Not Decimal.TryParse(Me.valorPK, System.Globalization.NumberStyles.AllowLeadingWhite Or System.Globalization.NumberStyles.AllowTrailingWhite Or System.Globalization.NumberStyles.AllowLeadingSign Or System.Globalization.NumberStyles.AllowDecimalPoint, System.Globalization.CultureInfo.InvariantCulture, numPK) Then
                Throw New ArgumentException("valorPK")
            End If
            Return myADO.getTable(Me.TABLA, Me.clavePK & "=" & numPK.ToString(System.Globalization.CultureInfo.InvariantCulture), BDConexion)
        End If
    End Function

    Public Function InsertarRegistro(Optional ByRef control As Control = Nothing, Optional ByVal BDConexion As myADO.tBDLista = myADO.tBDLista.Biostar) As Boolean
        Return BDInterfazLink.InsertarRegistro(Me, Me.TABLA, control, BDConexion)
    End Function

    Public Function ActualizarRegistroPorPK(Optional ByRef control As Control = Nothing, Optional ByVal BDConexion As myADO.tBDLista = myADO.tBDLista.Biostar) As Boolean
        Return BDInterfazLink.ActualizarRegistroPorPK(Me, Me.TABLA, control, BDConexion)
    End Function

    Public Function BorrarRegistroPorPK(ByVal valPK As String, Optional ByRef control As Control = Nothing, Optional ByVal BDConexion As myADO.tBDLista = myADO.tBDLista.Biostar) As Boolean
        Return BDInterfazLink.BorrarRegistroPorPK(Me, Me.TABLA, valPK, control, BDConexion)
    End Function

    
End Class
