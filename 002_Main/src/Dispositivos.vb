''' <summary>
''' Reads device rows from DISPOSITIVOS and runs the IMPORTAR_DISPOSITIVOS stored procedure. Every
''' call goes through myADO against the CynoLin database. The queries put their integer type filters
''' straight into the SQL text and return the DataTable that myADO builds.
''' </summary>
Public Class Dispositivos

    Public Shared Function cargaNombreDispositivos(ByVal tipo As Integer) As DataTable
        Dim strSQL As String
        strSQL = "SELECT id,nombre, incluir"
        strSQL += " FROM DISPOSITIVOS"
        ' tipo is an Integer, so the concatenation always yields a bare number; for example, 3
        ' gives "WHERE tipo = 3".
        strSQL += " WHERE tipo = " & tipo
        Return (myADO.getSQL(strSQL, myADO.tBDLista.CynoLin))
    End Function

    ''' <summary>
    ''' The csv-type devices are always returned. tipo and tipo2 each add one UNION branch for
    ''' another type, and -1 adds nothing. For example, tipo=4 and tipo2=-1 give the csv devices
    ''' plus the type 4 devices. UNION drops duplicate rows, so tipo equal to tipo2 adds no repeated
    ''' rows.
    ''' </summary>
    Public Shared Function cargarGridDispositivos(Optional ByVal tipo As Integer = -1, Optional ByVal tipo2 As Integer = -1) As DataTable

        'tipo=4 -> Lector físico, no se muestra el lector virtual, lo ponemos siempre
        Dim strSQL As String
        strSQL = "SELECT D.id, codigo, DT.tipo, nombre"
        strSQL += " FROM DISPOSITIVOS D LEFT JOIN DISPOSITIVOS_TIPO DT ON D.tipo = DT.id"
        strSQL += " WHERE D.tipo = " & CInt(frmMain.tiposDispositivos.csv)

        ' Passing the csv type itself adds no branch, because the first SELECT already covers it.
        If tipo <> -1 And tipo <> frmMain.tiposDispositivos.csv Then 'Se consulta -1, si es todos los tipos
            strSQL += " UNION"
            strSQL += " SELECT D.id, codigo, DT.tipo, nombre"
            strSQL += " FROM DISPOSITIVOS D LEFT JOIN DISPOSITIVOS_TIPO DT ON D.tipo = DT.id"
            strSQL += " WHERE D.tipo = " & tipo
        End If

        If tipo2 <> -1 And tipo2 <> frmMain.tiposDispositivos.csv Then 'Se consulta -1, si es todos los tipos
            strSQL += " UNION"
            strSQL += " SELECT D.id, codigo, DT.tipo, nombre"
            strSQL += " FROM DISPOSITIVOS D LEFT JOIN DISPOSITIVOS_TIPO DT ON D.tipo = DT.id"
            strSQL += " WHERE D.tipo = " & tipo2
        End If

        Return (myADO.getSQL(strSQL, myADO.tBDLista.CynoLin))
    End Function

    Public Shared Sub ImportarDispositivosBioStar()

        Dim hsArguments As Hashtable = New Hashtable()

        ' The Hashtable is empty, so the procedure gets no parameters, and the returned DataTable
        ' is discarded.
        myADO.ReturnDataTableStoreProcedure("IMPORTAR_DISPOSITIVOS", hsArguments, myADO.tBDLista.CynoLin)

    End Sub

End Class
