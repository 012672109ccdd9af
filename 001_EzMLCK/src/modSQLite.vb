' Stores and queries message IDs in the SQLite file EZML.db under gAppData_Path through one
' module-wide connection. DB_Open has to run before the other routines, and each routine first
' returns an empty, zero or false result, or does nothing, when the file does not exist. Readers
' go through sqlData, which turns a column value into trimmed text, so counts are parsed back from
' strings. Write_MessageeID records one ID with today's date. Insert_MessageeID records the
' eligible entries of gMailKanri in a single transaction and retries the whole batch on failure.
Option Explicit On
Option Strict Off

Imports System.Data.SQLite

Module modSQLite

    ''' <summary>
    ''' Shared by every routine here; DB_Open opens it and it stays open until DB_Close.
    ''' </summary>
    Public SQLite As New SQLiteConnection
    ''' <summary>
    ''' Returns a column as trimmed text, or an empty string for a missing name, a null value or any
    ''' error.
    ''' </summary>
    Function sqlData(ByVal sqlReadBuf_Wk As SQLiteDataReader, ByVal FieldName As String) As String

        Dim Buf_Data As Object

        Dim Column_No As Int32 = -1

        Dim Return_Data As String = ""

        Try

            '   項目名(文字型)／項目番号(数値型)の区別
            If IsNothing(FieldName) Then Return ""      '   項目指定無し
            ' A numeric string is taken as a zero-based column index, so "0" reads the first
            ' column. Anything else is looked up by name, and an unknown name throws and ends in
            ' the catch.
            If IsNumeric(FieldName) Then
                Column_No = CInt(FieldName)
            Else
                Column_No = sqlReadBuf_Wk.GetOrdinal(FieldName)
            End If

            '   無効な項目を指定されている？
            If Column_No < 0 Then Return ""          '   Column指定エラー

            If IsDBNull(sqlReadBuf_Wk.Item(Column_No)) = True Then
                Return ""
            End If

            ' Non-string columns are converted to Double first, so an integer count of 5 comes
            ' back as "5".
            Select Case sqlReadBuf_Wk.GetFieldType(Column_No).Name
                Case "String"
                    Buf_Data = sqlReadBuf_Wk.GetValue(Column_No)

                    Return_Data = CType(Buf_Data, String).Trim

                Case Else
                    Buf_Data = CType(sqlReadBuf_Wk.GetValue(Column_No), Double)

                    Return_Data = CType(Buf_Data, String).Trim

            End Select

            Return Return_Data

        Catch ex As Exception

            Return ""

        End Try

    End Function
    Public Sub DB_Open()

        If System.IO.File.Exists(System.IO.Path.Combine(gAppData_Path, "EZML.db")) = False Then Exit Sub

        ' Closing first lets the connection string be reassigned when DB_Open is called again.
        If SQLite.State = ConnectionState.Open Then SQLite.Close()

        '   内容ＤＢ
        SQLite.ConnectionString = "Version=3;" & "Data Source=" & System.IO.Path.Combine(gAppData_Path, "EZML.db") & ";New=False;Compress=True;"
        SQLite.Open()

    End Sub
    ''' <summary>
    ''' Closes only an open connection, and only when the database file exists.
    ''' </summary>
    Public Sub DB_Close()

        If System.IO.File.Exists(System.IO.Path.Combine(gAppData_Path, "EZML.db")) = False Then Exit Sub

        If SQLite.State = ConnectionState.Open Then SQLite.Close()

    End Sub
    Public Function Read_Version() As String

        If System.IO.File.Exists(System.IO.Path.Combine(gAppData_Path, "EZML.db")) = False Then Return ""

        Dim sSQL As String = ""
        Dim sVersion As String = ""

        sSQL = ""
        sSQL = sSQL & "SELECT VER" & vbCrLf
        sSQL = sSQL & "FROM version" & vbCrLf

        Dim sqlComm As New SQLiteCommand(sSQL, SQLite)
        Dim sqlReader As SQLiteDataReader = sqlComm.ExecuteReader()

        Try

            ' If the version table holds several rows, the last one read wins; with no rows the
            ' result stays empty.
            While sqlReader.Read()

                sVersion = sqlData(sqlReader, "VER").Trim

            End While

        Finally

            sqlReader.Close()

        End Try

        Return sVersion

    End Function
    ''' <summary>
    ''' Returns True when at least one management row has this ID; the ID is bound as a parameter,
    ''' so quotes inside it need no escaping.
    ''' </summary>
    Public Function Read_MessageID(ByVal sMessageID As String) As Boolean

        If System.IO.File.Exists(System.IO.Path.Combine(gAppData_Path, "EZML.db")) = False Then Return False

        Dim sSQL As String = ""
        Dim Buf_Cnt As Integer
        Dim blnFound As Boolean = False

        sSQL = ""
        sSQL = sSQL & "SELECT Count(*) as CNT" & vbCrLf
        sSQL = sSQL & "FROM management " & vbCrLf
        sSQL = sSQL & "WHERE MESSAGEID = @MESSAGEID" & vbCrLf

        Dim sqlComm As New SQLiteCommand(sSQL, SQLite)
        sqlComm.Parameters.AddWithValue("@MESSAGEID", sMessageID)
        Dim sqlReader As SQLiteDataReader = sqlComm.ExecuteReader()

        Try

            While sqlReader.Read()

                ' Count(*) yields one row, so this runs once; any nonzero count means the ID is
                ' already stored.
                Buf_Cnt = CType(sqlData(sqlReader, "CNT").Trim, Int32)

                If Buf_Cnt = 0 Then
                    blnFound = False
                Else
                    blnFound = True
                End If

            End While

        Finally

            sqlReader.Close()

        End Try

        Return blnFound

    End Function
    Public Sub Write_MessageeID(ByVal sMessageID As String)

        If System.IO.File.Exists(System.IO.Path.Combine(gAppData_Path, "EZML.db")) = False Then Exit Sub
        ' Needs an open connection. A failed insert is rolled back and logged, not raised to the
        ' caller.
        If SQLite.State = ConnectionState.Closed Then Exit Sub

        Dim sSQL As String = ""

        Try

            Using sqlTran As System.Data.SQLite.SQLiteTransaction = SQLite.BeginTransaction()

                Try

                    sSQL = ""
                    sSQL = sSQL & "INSERT OR REPLACE INTO management " & vbCrLf
                    sSQL = sSQL & "(MESSAGEID , YYYYMMDD)" & vbCrLf
                    sSQL = sSQL & "VALUES" & vbCrLf
                    sSQL = sSQL & "(" & vbCrLf
                    sSQL = sSQL & "@MESSAGEID," & vbCrLf
                    sSQL = sSQL & "@YYYYMMDD" & vbCrLf
                    sSQL = sSQL & ")" & vbCrLf

                    Dim sqlComm As New SQLiteCommand(sSQL, SQLite)
                    sqlComm.Parameters.AddWithValue("@MESSAGEID", sMessageID)
                    ' The date is stored as an eight-digit year-month-day string, formatted with
                    ' DateFormat.
                    sqlComm.Parameters.AddWithValue("@YYYYMMDD", Now.ToString("yyyyMMdd", DateFormat))
                    sqlComm.Transaction = sqlTran
                    sqlComm.ExecuteNonQuery()

                    sqlTran.Commit()

                Catch ex As Exception
                    DebugLog.Add("[ERR]:3:" & ex.Message)
                    ' Rolling back leaves the table as it was before this insert.
                    sqlTran.Rollback()

                Finally

                End Try

            End Using

        Catch ex As Exception
            DebugLog.Add("[ERR]:4:" & ex.Message)
        End Try

    End Sub
    Public Sub Insert_MessageeID()

        If System.IO.File.Exists(System.IO.Path.Combine(gAppData_Path, "EZML.db")) = False Then Exit Sub
        If SQLite.State = ConnectionState.Closed Then Exit Sub

        ' The start marker is logged once, while the end marker below is logged after every
        ' attempt.
        DebugLog.Add("既読対象ID_Start")

        Dim sSQL As String = ""
        ' Attempts are counted from 1, and the loop condition allows passes 1, 2 and 3, so a
        ' failing batch is tried at most three times.
        Dim retry As Integer = 1
        Dim sBuf As String
        Do
            sBuf = ""
            Try

                Using sqlTran As System.Data.SQLite.SQLiteTransaction = SQLite.BeginTransaction()

                    Try

                        ' All inserts share one transaction, so a failure on any entry rolls back
                        ' the whole batch, and the next attempt starts again from the first entry.
                        For Each m As MKNR In gMailKanri

                            ' Entries whose sStatus is "RO" are skipped; each kept entry is
                            ' written with its own sYYYYMMDD rather than today's date.
                            If m.sStatus <> "RO" Then
                                sSQL = ""
                                sSQL = sSQL & "INSERT OR REPLACE INTO management " & vbCrLf
                                sSQL = sSQL & "(MESSAGEID , YYYYMMDD)" & vbCrLf
                                sSQL = sSQL & "VALUES" & vbCrLf
                                sSQL = sSQL & "(" & vbCrLf
                                sSQL = sSQL & "@MESSAGEID," & vbCrLf
                                sSQL = sSQL & "@YYYYMMDD" & vbCrLf
                                sSQL = sSQL & ")" & vbCrLf

                                Dim sqlComm As New SQLiteCommand(sSQL, SQLite)
                                sqlComm.Parameters.AddWithValue("@MESSAGEID", m.sMessageID)
                                sqlComm.Parameters.AddWithValue("@YYYYMMDD", m.sYYYYMMDD)
                                sqlComm.Transaction = sqlTran
                                sqlComm.ExecuteNonQuery()

                                DebugLog.Add(m.sMessageID)
                            End If

                        Next

                        sqlTran.Commit()

                    Catch ex As Exception
                        ' A nonempty sBuf marks this attempt as failed and causes another pass.
                        sBuf = "トランザクションエラー"
                        DebugLog.Add("[ERR]:1:" & ex.Message)
                        sqlTran.Rollback()

                    Finally

                    End Try

                End Using

            Catch ex As Exception
                DebugLog.Add("[ERR]:2:" & ex.Message)
                sBuf = "トランザクションエラー"
            End Try
            DebugLog.Add("既読対象ID_End")
            ' sBuf is reset at the top of each pass, so only the current attempt's outcome decides
            ' whether to retry.
            If sBuf = "" Then Exit Do
            retry += 1
        Loop While retry <= 3
    End Sub
    ''' <summary>
    ''' Returns the total number of stored IDs, or 0 when the database file is missing.
    ''' </summary>
    Public Function AllCount_MessageID() As Integer

        If System.IO.File.Exists(System.IO.Path.Combine(gAppData_Path, "EZML.db")) = False Then Return 0

        Dim Return_Cnt As Integer = 0
        Dim sSQL As String = ""

        sSQL = ""
        sSQL = sSQL & "SELECT Count(*) as CNT" & vbCrLf
        sSQL = sSQL & "FROM management " & vbCrLf

        Dim sqlComm As New SQLiteCommand(sSQL, SQLite)
        Dim sqlReader As SQLiteDataReader = sqlComm.ExecuteReader()

        Try

            While sqlReader.Read()

                Return_Cnt = CType(sqlData(sqlReader, "CNT").Trim, Int32)

            End While

        Finally

            sqlReader.Close()

        End Try

        Return Return_Cnt

    End Function
End Module
