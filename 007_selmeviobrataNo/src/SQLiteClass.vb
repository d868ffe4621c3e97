' Static helpers wrap Finisar.SQLite calls for opening a connection, running commands and reading
' results. Callers first get an open connection from GetSQLiteConnection and then pass it to the
' other helpers, which never close it. No helper throws: each one reports failure through its
' return value (Nothing, -1 or False) and, where it has one, through the optional ByRef
' error-message argument. CheckHasData builds on ExecuteSQL, and ReplaceSQL escapes quotes for
' values spliced into SQL text.
Imports Finisar.SQLite
Public Class SQLiteClass
    ''' <summary>替换SQL执行单引号</summary>
    ''' <param name="pstrSQL">SQL</param>
    ''' <returns>SQL字符串</returns>
    Public Shared Function ReplaceSQL(ByVal pstrSQL As String) As String
        ' Doubles each single quote so a value stays inside a quoted SQL literal, for example
        ' O'Neil becomes O''Neil; appending "" turns a Nothing result into an empty string.
        Return Replace(pstrSQL, "'", "''") & ""
    End Function
    '----------------------------------------------------------------------
    ''' <summary>
    ''' 获取连接
    ''' </summary>
    Public Shared Function GetSQLiteConnection(ByVal pConnectionString As String) As SQLiteConnection
        Dim objConn As SQLiteConnection = Nothing
        Try
            objConn = New SQLiteConnection(pConnectionString)
            objConn.Open()
        Catch ex As Exception
            Try
                If objConn IsNot Nothing Then
                    objConn.Close()
                End If
            Catch
            End Try
            objConn = Nothing
        End Try
        Return objConn
    End Function

#Region " 执行SQL "
    ''' <summary>
    ''' 执行SQL
    ''' </summary>
    ''' <param name="pstrSQL">数据库SQL</param>
    ''' <returns>影响的记录数</returns>
    Public Shared Function ExecuteNoQuery(ByVal pstrSQL As String, ByVal pobjConn As SQLiteConnection, Optional ByVal pobjParas() As SQLiteParameter = Nothing, Optional ByVal pobjTran As SQLiteTransaction = Nothing, Optional ByRef pstrErrMsg As String = "") As Integer
        Dim objComm As SQLiteCommand = Nothing
        Dim objPara As SQLiteParameter
        Try
            objComm = pobjConn.CreateCommand
            objComm.CommandText = pstrSQL
            ' Parameters are added in array order, and the transaction is attached only when one
            ' is given, so the command can run either inside or outside a transaction.
            If pobjParas IsNot Nothing AndAlso pobjParas.Length > 0 Then
                For Each objPara In pobjParas
                    objComm.Parameters.Add(objPara)
                Next
            End If
            If pobjTran IsNot Nothing Then
                objComm.Transaction = pobjTran
            End If
            Return objComm.ExecuteNonQuery
        Catch ex As Exception
            ' A result of -1 marks failure and pstrErrMsg holds the message; success returns the
            ' affected-row count, which can legitimately be 0.
            ExecuteNoQuery = -1
            pstrErrMsg = ex.Message
        Finally
            If objComm IsNot Nothing Then objComm.Dispose()
        End Try
    End Function
#End Region

#Region " 执行SQL "
    ''' <summary>执行SQL</summary>
    ''' <param name="pstrSQL">SQL</param>
    ''' <returns>DataTable</returns>
    Public Shared Function ExecuteSQL(ByVal pstrSQL As String, ByVal pobjConn As SQLiteConnection, Optional ByRef pstrErrMsg As String = "") As DataTable
        Dim objTable As New DataTable
        Try
            Using objAda As New SQLiteDataAdapter(pstrSQL, pobjConn)
                objAda.Fill(objTable)
            End Using
        Catch ex As Exception
            pstrErrMsg = ex.Message
            ' Returning Nothing separates a failed query from a successful one with no rows, which
            ' still returns an empty DataTable.
            objTable = Nothing
        End Try
        Return objTable
    End Function

    ''' <summary> 
    ''' 检测是否存在
    ''' </summary> 
    ''' <param name="pstrSQL">SQL命令串</param> 
    Public Shared Function CheckHasData(ByVal pstrSQL As String, ByVal pobjConn As SQLiteConnection, Optional ByRef pstrErrMsg As String = "") As Boolean
        Dim objTable As DataTable = ExecuteSQL(pstrSQL, pobjConn, pstrErrMsg)
        ' Returns True only when the query succeeds and yields at least one row; a failed query
        ' returns False with its message left in pstrErrMsg.
        If objTable IsNot Nothing AndAlso objTable.Rows.Count > 0 Then
            Return True
        End If
        Return False
    End Function
#End Region

#Region " 执行SQL 返回DataReader "
    ''' <summary>执行SQL 返回DataReader</summary>
    ''' <param name="pstrSQL">SQL</param>
    ''' <returns>IDataReader</returns>
    ''' <remarks>当返回Reader时,需要自己关闭Reader</remarks>
    Public Shared Function ExecuteReader(ByVal pstrSQL As String, ByVal pobjConn As SQLiteConnection, Optional ByRef pstrErrMsg As String = "") As System.Data.IDataReader
        Dim objReader As IDataReader = Nothing
        Dim objComm As SQLiteCommand = Nothing
        Try
            objComm = pobjConn.CreateCommand
            objComm.CommandText = pstrSQL
            objReader = objComm.ExecuteReader
        Catch ex As Exception
            pstrErrMsg = ex.Message
            objReader = Nothing
        Finally
            If objComm IsNot Nothing Then objComm.Dispose()
        End Try
        ' On failure this returns Nothing with the message in pstrErrMsg; on success the caller
        ' must close the reader.
        Return objReader
    End Function
#End Region

End Class
