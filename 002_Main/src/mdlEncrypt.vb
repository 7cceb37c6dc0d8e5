Imports System.Security.Cryptography
Imports System.Management

Module mdlEncrypt
    Public Function BiosPC() As String
        Dim searcher As ManagementObjectSearcher

        Dim DT As DataTable
        Dim DR As DataRow

        searcher = New ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_BIOS")
        DT = New DataTable()
        DR = DT.NewRow()

        DT.Columns.Add(New DataColumn("ReleaseDate"))

        For Each m As ManagementObject In searcher.Get
            DR("ReleaseDate") = m("ReleaseDate")

            DT.Rows.Add(DR)
        Next

        DR = DT.Rows(0)
        Return Convert.ToString(DR("ReleaseDate"))
    End Function
#Region "Clave programa SW"

    Public Function GenerarClave() As String
        'dos primeros caracteres de la bios: 42
        'cada par de número se le mete un numero alazar de 3 cifras: 067 -> 423067
        'Primera pasada los dos primeros

        Dim Bios As String
        Dim random As Random
        Dim ClaveNum As String

        Bios = BiosPC()

        random = New Random(System.DateTime.Now.Millisecond)
        ClaveNum = Left(Bios, 2) & Convert.ToString(random.Next(100, 999))
        ClaveNum &= Bios.Substring(2, 2) & Convert.ToString(random.Next(100, 999))
        ClaveNum &= Bios.Substring(4, 2) & Convert.ToString(random.Next(100, 999))
        ClaveNum &= Bios.Substring(6, 2) & Convert.ToString(random.Next(100, 999))
        ClaveNum &= Bios.Substring(8, 2) & Convert.ToString(random.Next(100, 999))

        Return ClaveNum

    End Function

    Public Function validaContraclave(ByVal sContraClave As String, ByVal sClave As String) As Boolean
        Dim iClave As Integer
        Dim iClaveBios As Integer

        iClave = Integer.Parse(sContraClave)

        ' A key built from an unknown BIOS date has no digits there, and no counter-key matches it.
        Return Integer.TryParse(sClave, iClaveBios) AndAlso (((iClave - 323) / 10) = iClaveBios)

    End Function

    Public Function comprobarClave(ByVal sClave As String) As Boolean


        Dim sSubClave As String
        Dim sBios As String

        sBios = BiosPC()

        sSubClave = sClave.Substring(0, 2) & sClave.Substring(5, 2) & sClave.Substring(10, 2) & sClave.Substring(15, 2) & sClave.Substring(20, 2)

        Return (sSubClave = sBios.Substring(0, 10))

    End Function

    Function cryptclue(ByVal mensaje As String, ByVal referencia As String) As String
        'cryptclue: encriptador básico
        'Parámetros : mensaje de dimensión dowhile La máxima posible + referencia de dimensión a la mitad del mensaje
        Dim i As Integer
        Dim cMensaje As String = ""

        For i = 1 To Len(mensaje)
            cMensaje = cMensaje & Chr(Asc(substr(mensaje, i, 1)) + Asc(substr(referencia, modd(i, Len(referencia)), 1)))
        Next

        Return cMensaje
    End Function

    Function decryptclue(ByVal mensaje As String, ByVal referencia As String) As String
        'decryptclue: desencriptador básico
        'Parámetros : mensaje de dimensión dowhile La máxima posible + referencia de dimensión a la mitad del mensaje
        Dim i As Integer
        Dim cMensaje As String

        For i = 1 To Len(mensaje)
            cMensaje = cMensaje & Chr(Asc(substr(mensaje, i, 1)) - Asc(substr(referencia, modd(i, Len(referencia)), 1)))
        Next

        Return cMensaje
    End Function

    Function modd(ByVal number1 As Object, ByVal number2 As Object) As Object
        Return number1 Mod number2
    End Function

    Function substr(ByVal cadena As String, ByVal inicio As Integer, ByVal largo As Integer) As String
        If largo < 0 Then largo = largo * -1
        If inicio < 0 Then inicio = inicio * -1
        If largo + inicio > Len(cadena) Then largo = Len(cadena) - inicio
        If largo = 0 Then largo = 1

        Return Left(Right(cadena, Len(cadena) - inicio + 1), largo)
    End Function

#End Region


End Module
