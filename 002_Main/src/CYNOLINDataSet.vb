''' <summary>
''' Typed data set of the hours report: the one table TB_EVENT_LOG_INFORME that
''' CYNOLINDataSetTableAdapters.TB_EVENT_LOG_INFORMETableAdapter fills and the report binds.
''' </summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code")>
Public Class CYNOLINDataSet
    Inherits DataSet

    Private _TB_EVENT_LOG_INFORME As New TB_EVENT_LOG_INFORMEDataTable

    Public Sub New()
        ' Names the set and adds its only table, so a lookup through
        ' Tables("TB_EVENT_LOG_INFORME") finds the same instance the property returns.
        MyBase.New("CYNOLINDataSet")
        Tables.Add(_TB_EVENT_LOG_INFORME)
    End Sub

    Public ReadOnly Property TB_EVENT_LOG_INFORME As TB_EVENT_LOG_INFORMEDataTable
        Get
            Return _TB_EVENT_LOG_INFORME
        End Get
    End Property

    Public Class TB_EVENT_LOG_INFORMEDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("TB_EVENT_LOG_INFORME")
            ' Id numbers itself from 0 in steps of 1 and is the primary key below, so added rows
            ' need no Id and a duplicate Id is refused.
            Columns.Add("Id", GetType(Integer)).AutoIncrement = True
            Columns.Add("CodUsuario", GetType(Integer))
            Columns.Add("Fecha", GetType(Date))
            Columns.Add("Entrada", GetType(Date))
            Columns.Add("Salida", GetType(Date))
            ' Horas and Saldo hold text, not numbers or time spans.
            Columns.Add("Horas", GetType(String))
            Columns.Add("Incidencia", GetType(Boolean))
            Columns.Add("Saldo", GetType(String))
            Columns.Add("CodIncidencia", GetType(String))
            Columns.Add("Fuera", GetType(String))
            PrimaryKey = New DataColumn() {Columns("Id")}
        End Sub
    End Class
End Class
