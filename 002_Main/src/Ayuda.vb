Imports Microsoft.VisualBasic
Imports System.Data

Public Class Ayuda

    ''' <summary>
    ''' Secciones de la ayuda: codigo (el de Aplicacion.seccionesAyuda, que da nombre a la página
    ''' HELP\HTML\codigo_ES.html) y el código LANG de su nombre.
    ''' </summary>
    Public Shared Function cargarCombobox() As DataTable
        Dim SQL As String

        SQL = "SELECT codigo, lang"
        SQL = SQL & " FROM AYUDA_SECCIONES"
        SQL = SQL & " ORDER BY codigo"

        Return (myADO.getSQL(SQL, myADO.tBDLista.CynoLin))
    End Function

    ''' <summary>
    ''' Palabras clave de una sección en el idioma dado (columna keywords_ES, keywords_EN o
    ''' keywords_CAT) y el marcador de la página al que llevan.
    ''' </summary>
    Public Shared Function cargarGrid(ByVal codigo As String, ByVal lang As String) As DataTable
        Dim SQL As String
        Dim Parameters As New System.Collections.Hashtable

        SQL = "SELECT keywords_" & lang & ", marcador"
        SQL = SQL & " FROM AYUDA_KEYWORDS"
        SQL = SQL & " WHERE codigo = @codigo"
        SQL = SQL & " ORDER BY keywords_" & lang
        Parameters.Add("@codigo", CInt(codigo))

        Return (myADO.getSQL(SQL, myADO.tBDLista.CynoLin, Parameters))
    End Function

End Class
