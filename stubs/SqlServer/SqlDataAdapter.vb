' Stand-in for System.Data.SqlClient.SqlDataAdapter (SQL Server's client): the framework's
' DbDataAdapter does the Fill and Update work with the stand-in's SqlCommand (SqlCommand.vb).
Imports System.Data.Common

Namespace Global.System.Data.SqlClient

    Public NotInheritable Class SqlDataAdapter
        Inherits DbDataAdapter

        Public Sub New()
        End Sub

        Public Sub New(selectCommand As SqlCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Shadows Property SelectCommand As SqlCommand
            Get
                Return CType(MyBase.SelectCommand, SqlCommand)
            End Get
            Set(value As SqlCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

        Public Shadows Property InsertCommand As SqlCommand
            Get
                Return CType(MyBase.InsertCommand, SqlCommand)
            End Get
            Set(value As SqlCommand)
                MyBase.InsertCommand = value
            End Set
        End Property

        Public Shadows Property UpdateCommand As SqlCommand
            Get
                Return CType(MyBase.UpdateCommand, SqlCommand)
            End Get
            Set(value As SqlCommand)
                MyBase.UpdateCommand = value
            End Set
        End Property

        Public Shadows Property DeleteCommand As SqlCommand
            Get
                Return CType(MyBase.DeleteCommand, SqlCommand)
            End Get
            Set(value As SqlCommand)
                MyBase.DeleteCommand = value
            End Set
        End Property

        Protected Overrides Function Fill(dataSet As DataSet, startRecord As Integer, maxRecords As Integer, srcTable As String, command As IDbCommand, behavior As CommandBehavior) As Integer
            Fill = MyBase.Fill(dataSet, startRecord, maxRecords, srcTable, command, behavior)
            ' A procedure that returns no rows (a void function) still gives its table, empty.
            If command.CommandType = CommandType.StoredProcedure AndAlso Not dataSet.Tables.Contains(srcTable) Then
                ' Unlike SqlClient's adapter, whose Fill adds no table for a command that gives no
                ' result set, this one adds an empty table named srcTable after a stored
                ' procedure.
                dataSet.Tables.Add(srcTable)
            End If
        End Function

    End Class

End Namespace
