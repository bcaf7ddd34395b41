' Stores server records and the groups they belong to in a SQLite database, and each method opens
' its own connection from DbConfig.ConnectionString. The shared methods work on groups by name.
' Most of them call GroupExists first, and several turn the name into an id through GetGroupId
' before putting that id into the SQL text. The instance methods treat the public fields as one
' server record: Load fills them from a row, while Insert and Update normalize Host and run
' IsDuplicate on host and port before writing. CreateTables builds both tables and then adds the
' default group through GroupExists and AddGroup.
Namespace DBManager
Public Class ACTIVE

    'Public Var
    Public GroupName As String
    ''' <summary>
    ''' IsDuplicate, Insert and Update pass this field through Common.NormalizeText and write the
    ''' result back into it, so the field can change after any of those calls.
    ''' </summary>
    Public Host As String
    Public UserName As String
    ''' <summary>
    ''' Together with Host, this is one of the two keys of the duplicate check in IsDuplicate.
    ''' </summary>
    Public Port As Integer
    Public Password As String
    Public Security As String
    Public Note As String

    ''' <summary>
    ''' Returns False without writing anything when the name already exists, and True after the
    ''' insert. The name is a bound parameter here, so it needs none of the quote doubling that
    ''' GroupExists does.
    ''' </summary>
    Public Shared Function AddGroup(ByVal name As String)
        If GroupExists(name) = True Then
            Return False
        End If
        Dim connection As New SQLite.SQLiteConnection(DbConfig.ConnectionString)
        connection.Open()

        'Insert
        Dim command As New SQLite.SQLiteCommand(connection)
        command.CommandText = ResourceStrings.SqlInsertGroup()
        command.Parameters.AddWithValue(ResourceStrings.ParamGroupName(), name)
        command.ExecuteNonQuery()

        connection.Close()
        Return True
    End Function

    ''' <summary>
    ''' Returns False when the group is missing. Otherwise it runs two deletes on one command, each
    ''' made by appending the group id to the SQL text, and returns True.
    ''' </summary>
    Public Shared Function DeleteGroup(ByVal name As String)
        If Not GroupExists(name) Then
            Return False
        End If

        Dim connection As New SQLite.SQLiteConnection(DbConfig.ConnectionString)
        connection.Open()

        '메일서버 삭제
        Dim command As New SQLite.SQLiteCommand(connection)

        ' GetGroupId opens a second connection while this one is still open. The existence check
        ' above means the id is found here, not the False fallback.
        Dim groupId = GetGroupId(name)

        command.CommandText = ResourceStrings.SqlDeleteServersByGroupId() & groupId
        command.ExecuteNonQuery()

        '메일서버설정 삭제
        command.CommandText = ResourceStrings.SqlDeleteSettingsByGroupId() & groupId
        command.ExecuteNonQuery()

        connection.Close()

        Return True
    End Function

    ''' <summary>
    ''' Returns False when the old name is missing or the new name is already taken. Renaming a
    ''' group to its own name therefore fails: oldName exists, and newName, being the same, also
    ''' exists. Or evaluates both GroupExists calls, and each one opens a connection.
    ''' </summary>
    Public Shared Function RenameGroup(ByVal oldName As String, ByVal newName As String)
        If GroupExists(oldName) = False Or GroupExists(newName) = True Then
            Return False
        End If
        Dim connection As New SQLite.SQLiteConnection(DbConfig.ConnectionString)
        connection.Open()

        'Update
        Dim command As New SQLite.SQLiteCommand(connection)
        command.CommandText = ResourceStrings.SqlRenameGroup()
        command.Parameters.AddWithValue(ResourceStrings.ParamGroupName(), oldName)
        command.Parameters.AddWithValue(ResourceStrings.ParamNewGroupName(), newName)
        command.ExecuteNonQuery()

        connection.Close()
        Return True
    End Function

    ''' <summary>
    ''' Matches rows against the trimmed keyword, wrapped in LikeWildcard on both sides. "  abc " is
    ''' sent as wildcard + "abc" + wildcard. A Nothing keyword throws at Trim, which runs before the
    ''' Try.
    ''' </summary>
    Public Shared Function SearchServers(ByVal keyword As String)
        Dim table As New Data.DataTable
        Dim connection As New SQLite.SQLiteConnection(DbConfig.ConnectionString)

        connection.Open()
        Dim command As SQLite.SQLiteCommand = connection.CreateCommand
        command.CommandText = ResourceStrings.SqlSearchServers()
        command.Parameters.AddWithValue(ResourceStrings.ParamKeyword(), ResourceStrings.LikeWildcard() & keyword.Trim & ResourceStrings.LikeWildcard())

        Try
            Using adapter As New SQLite.SQLiteDataAdapter(command)
                adapter.Fill(table)
            End Using
            connection.Close()
            Dim view As New Data.DataView(table)

            Dim result As New Data.DataTable
            ' ToTable(False, ...) keeps only the listed columns, in this order, and duplicate rows
            ' stay because distinct is False. The renames below go by position, so adding or
            ' reordering a column here means changing those indexes too.
            result = view.ToTable(False, ResourceStrings.ColumnId(), ResourceStrings.ColumnGroupName(), ResourceStrings.ColumnHost(), ResourceStrings.ColumnPort(), ResourceStrings.ColumnUser(), ResourceStrings.ColumnSecurity(), ResourceStrings.ColumnStatus(), ResourceStrings.ColumnNote())
            result.Columns(0).ColumnName = ResourceStrings.CaptionId()
            result.Columns(1).ColumnName = ResourceStrings.CaptionGroupName()
            result.Columns(2).ColumnName = ResourceStrings.CaptionHost()
            result.Columns(3).ColumnName = ResourceStrings.CaptionPort()
            result.Columns(4).ColumnName = ResourceStrings.CaptionUser()
            ' Columns 5 to 7 are given Column* names, not Caption* names like columns 0 to 4.
            result.Columns(5).ColumnName = ResourceStrings.ColumnSecurity()
            result.Columns(6).ColumnName = ResourceStrings.ColumnStatus()
            result.Columns(7).ColumnName = ResourceStrings.ColumnNote() '지우지마셈 0907

            Return result
        Catch ex As Exception
            Common.WriteLog(ResourceStrings.LogQueryErrorPrefix() & ex.ToString)
            connection.Close()
        End Try
        ' Reached only after an exception. It returns the table as far as Fill got, with the
        ' database column names, not the projected and renamed layout.
        Return table
    End Function

    ''' <summary>
    ''' A missing group returns an empty table with no columns, and no connection is opened.
    ''' </summary>
    Public Shared Function GetServersByGroup(ByVal name As String)
        Dim table As New Data.DataTable

        '아이디가 없으면
        If Not GroupExists(name) Then
            Return table
        End If
        Dim connection As New SQLite.SQLiteConnection(DbConfig.ConnectionString)
        connection.Open()

        '계정리스트 전체출력
        Try
            ' The id from GetGroupId is concatenated between the prefix and suffix SQL, not bound
            ' as a parameter.
            Using adapter As New SQLite.SQLiteDataAdapter(ResourceStrings.SqlSelectServersByGroupPrefix() & GetGroupId(name) & ResourceStrings.SqlOrderSuffix(), connection)
                adapter.Fill(table)
            End Using
            connection.Close()
            Dim view As New Data.DataView(table)

            Dim result As New Data.DataTable
            ' Same projection as SearchServers but without the group-name column, so every later
            ' position moves down by one.
            result = view.ToTable(False, ResourceStrings.ColumnId(), ResourceStrings.ColumnHost(), ResourceStrings.ColumnPort(), ResourceStrings.ColumnUser(), ResourceStrings.ColumnSecurity(), ResourceStrings.ColumnStatus(), ResourceStrings.ColumnNote())
            result.Columns(0).ColumnName = ResourceStrings.CaptionId()
            result.Columns(1).ColumnName = ResourceStrings.CaptionHost()
            result.Columns(2).ColumnName = ResourceStrings.CaptionPort()
            result.Columns(3).ColumnName = ResourceStrings.CaptionUser()
            result.Columns(4).ColumnName = ResourceStrings.ColumnSecurity()
            result.Columns(5).ColumnName = ResourceStrings.ColumnStatus()
            result.Columns(6).ColumnName = ResourceStrings.ColumnNote() '지우지마셈 0907

            Return result
        Catch ex As Exception
            Common.WriteLog(ResourceStrings.LogQueryErrorPrefix() & ex.ToString)
            connection.Close()
        End Try
        Return table
    End Function


    ''' <summary>
    ''' Returns the group table with all its columns and no renaming. On failure the error is logged
    ''' and the table is returned empty or partly filled.
    ''' </summary>
    Public Shared Function GetAllGroups()
        Dim table As New Data.DataTable
        Dim connection As New SQLite.SQLiteConnection(DbConfig.ConnectionString)
        connection.Open()


        '전체출력
        Try
            Using adapter As New SQLite.SQLiteDataAdapter(ResourceStrings.SqlSelectAllGroups(), connection)
                adapter.Fill(table)
            End Using
            connection.Close()
            Return table
        Catch ex As Exception
            Common.WriteLog(ResourceStrings.LogQueryErrorPrefix() & ex.ToString)
            connection.Close()
        End Try
        Return table
    End Function
    '검사
    Public Shared Function GroupExists(ByVal name As String)
        Try


            Dim connection As New SQLite.SQLiteConnection(DbConfig.ConnectionString)

            '존재
            Dim count As Int16
            connection.Open()
            Dim command As New SQLite.SQLiteCommand(connection)
            ' Each apostrophe is doubled so the name can sit inside a quoted SQL literal. For
            ' example, a'b is sent as a''b.
            command.CommandText = ResourceStrings.SqlCountGroupPrefix() & Replace(name, "'", "''") & ResourceStrings.SqlQuoteSuffix()
            count = Convert.ToInt16(command.ExecuteScalar())
            connection.Close()
            If count = 1 Then
                Return True
            End If
        Catch ex As Exception
            Common.WriteLog(ResourceStrings.LogErrorPrefix() & ex.Message)
        End Try
        Return False
    End Function
    '존재확인
    Public Shared Function GetGroupId(ByVal name As String)
        Try
            Dim connection As New SQLite.SQLiteConnection(DbConfig.ConnectionString)

            '존재
            Dim value As Object
            connection.Open()
            Dim command As New SQLite.SQLiteCommand(connection)
            command.CommandText = ResourceStrings.SqlSelectGroupIdPrefix() & Replace(name, "'", "''") & ResourceStrings.SqlQuoteSuffix()
            value = command.ExecuteScalar()
            connection.Close()
            ' ExecuteScalar gives Nothing when the query returns no row, and that case falls
            ' through to Return False.
            If value <> Nothing Then
                Return value
            End If
        Catch ex As Exception
            Common.WriteLog(ResourceStrings.LogErrorPrefix() & ex.Message)
        End Try
        Return False
    End Function
    '존재
    Private Function IsDuplicate(Optional index As Integer = 0)

        Try
            ' This assigns the field itself, so the caller's Host is already normalized when
            ' IsDuplicate returns.
            Host = Common.NormalizeText(Host)
            Dim connection As New SQLite.SQLiteConnection(DbConfig.ConnectionString)
            connection.Open()
            Dim command As New SQLite.SQLiteCommand(connection)

            '수정
            If index > 0 Then
                command.CommandText = ResourceStrings.SqlCountDuplicateExcludingIndex()
                command.Parameters.AddWithValue(ResourceStrings.ParamHost(), Host)
                command.Parameters.AddWithValue(ResourceStrings.ParamPort(), Port)
                command.Parameters.AddWithValue(ResourceStrings.ParamIndex(), index)
            Else
                '추가
                command.CommandText = ResourceStrings.SqlCountDuplicate()
                command.Parameters.AddWithValue(ResourceStrings.ParamHost(), Host)
                command.Parameters.AddWithValue(ResourceStrings.ParamPort(), Port)
            End If

            '존재
            Dim count As Int16
            count = Convert.ToInt16(command.ExecuteScalar())
            connection.Close()
            If count > 0 Then
                Return True
            End If
        Catch ex As Exception
            Common.WriteLog(ResourceStrings.LogErrorPrefix() & ex.Message)
        End Try
        Return False
    End Function

    Public Function Insert()
        ' Index 0 selects the check without an excluded row, so a new record is compared against
        ' every stored row.
        If IsDuplicate(0) = True Then
            Return False
        End If
        ' The field is normalized again before it is bound, so the stored host matches the form
        ' the duplicate check compares.
        Host = Common.NormalizeText(Host)

        Dim connection As New SQLite.SQLiteConnection(DbConfig.ConnectionString)
        connection.Open()

        Dim command As New SQLite.SQLiteCommand(connection)
        ' All seven fields are bound as parameters, and GroupName is bound as given, with no
        ' GroupExists check.
        command.CommandText = ResourceStrings.SqlInsertServer()
        command.Parameters.AddWithValue(ResourceStrings.ParamGroupName(), GroupName)
        command.Parameters.AddWithValue(ResourceStrings.ParamHost(), Host)
        command.Parameters.AddWithValue(ResourceStrings.ParamPort(), Port)
        command.Parameters.AddWithValue(ResourceStrings.ParamUser(), UserName)
        command.Parameters.AddWithValue(ResourceStrings.ParamPassword(), Password)
        command.Parameters.AddWithValue(ResourceStrings.ParamSecurity(), Security)
        command.Parameters.AddWithValue(ResourceStrings.ParamNote(), Note)
        command.ExecuteNonQuery()

        connection.Close()
        Return True
    End Function

    Public Function Update(ByVal index As Integer)
        ' The duplicate check runs only for a positive index. With 0 or a negative index it is
        ' skipped, and the update still runs with that index bound.
        If index > 0 AndAlso IsDuplicate(index) = True Then
            Return False
        End If
        Host = Common.NormalizeText(Host)

        Dim connection As New SQLite.SQLiteConnection(DbConfig.ConnectionString)
        connection.Open()

        Dim command As New SQLite.SQLiteCommand(connection)
        command.CommandText = ResourceStrings.SqlUpdateServer()
        command.Parameters.AddWithValue(ResourceStrings.ParamGroupName(), GroupName)
        command.Parameters.AddWithValue(ResourceStrings.ParamHost(), Host)
        command.Parameters.AddWithValue(ResourceStrings.ParamPort(), Port)
        command.Parameters.AddWithValue(ResourceStrings.ParamUser(), UserName)
        command.Parameters.AddWithValue(ResourceStrings.ParamPassword(), Password)
        command.Parameters.AddWithValue(ResourceStrings.ParamSecurity(), Security)
        command.Parameters.AddWithValue(ResourceStrings.ParamNote(), Note)
        command.Parameters.AddWithValue(ResourceStrings.ParamIndex(), index)
        command.ExecuteNonQuery()

        connection.Close()

        Return True
    End Function

    ''' <summary>
    ''' Index 0 returns False without querying. Any other index returns True, even when no row
    ''' matched or an error was logged, and in those cases the fields keep whatever values they held
    ''' before.
    ''' </summary>
    Public Function Load(ByVal index As Integer)
        If index = 0 Then
            Return False
        End If
        Try
            ' Using closes the connection when the block ends, even if reading throws.
            Using connection As New SQLite.SQLiteConnection(DbConfig.ConnectionString)
            connection.Open()
            Dim command As New SQLite.SQLiteCommand(connection)
            command.CommandText = ResourceStrings.SqlSelectServerByIndex() & index
            Dim reader = command.ExecuteReader

            Using reader
                ' If several rows come back, each one overwrites the fields, so the last row wins.
                Do While (reader.Read())
                    ' Columns are read by position: 0 group, 1 host, 2 port, 3 user, 4 password, 5
                    ' security and 6 note. A DBNull becomes EmptyText.
                    GroupName = If(IsDBNull(reader.GetValue(0)), ResourceStrings.EmptyText(), reader.GetValue(0))
                    UserName = If(IsDBNull(reader.GetValue(3)), ResourceStrings.EmptyText(), reader.GetValue(3))

                    Host = If(IsDBNull(reader.GetValue(1)), ResourceStrings.EmptyText(), reader.GetValue(1))

                    ' Port has no DBNull guard. A null here throws after GroupName, UserName and
                    ' Host have already been assigned from this row, and the catch logs the error.
                    Port = reader.GetValue(2)
                    Password = If(IsDBNull(reader.GetValue(4)), ResourceStrings.EmptyText(), reader.GetValue(4))
                    Security = If(IsDBNull(reader.GetValue(5)), ResourceStrings.EmptyText(), reader.GetValue(5))
                    Note = If(IsDBNull(reader.GetValue(6)), ResourceStrings.EmptyText(), reader.GetValue(6))

                Loop
            End Using

            End Using
        Catch ex As Exception
            Common.WriteLog(ResourceStrings.LogErrorPrefix() & ex.Message)
        End Try
        Return True

    End Function
    ''' <summary>
    ''' Index 0 returns False. Any other value, negatives included, is appended to the delete SQL,
    ''' and True is returned whether or not a row was removed.
    ''' </summary>
    Public Function Delete(ByVal index As Integer)
        If index = 0 Then
            Return False
        End If

        Dim connection As New SQLite.SQLiteConnection(DbConfig.ConnectionString)
        connection.Open()

        Dim command As New SQLite.SQLiteCommand(connection)
        command.CommandText = ResourceStrings.SqlDeleteServerByIndex() & index
        command.ExecuteNonQuery()
        connection.Close()

        Return True
    End Function

    ''' <summary>
    ''' For id 0 it returns False instead of a string. Otherwise it returns the group name, which
    ''' stays EmptyText when no row matches or an error is logged.
    ''' </summary>
    Public Shared Function GetGroupName(ByVal groupId As Object)
        Dim name As String = ResourceStrings.EmptyText()
        If groupId = 0 Then
            Return False
        End If
        Try
            Dim connection As New SQLite.SQLiteConnection(DbConfig.ConnectionString)
            connection.Open()
            Dim command As New SQLite.SQLiteCommand(connection)
            command.CommandText = ResourceStrings.SqlSelectGroupNameById() & groupId
            Dim reader = command.ExecuteReader

            Using reader
                ' Each row read overwrites name, so with several rows the last one is returned.
                Do While (reader.Read())
                    name = reader.GetValue(0)
                Loop
            End Using

            connection.Close()
        Catch ex As Exception
            Common.WriteLog(ResourceStrings.LogErrorPrefix() & ex.Message)
        End Try

        Return name
    End Function
    ''' <summary>
    ''' Returns Nothing for a blank host, a host that fails Common.IsValidHost, an error, or a host
    ''' with no matching row. A Nothing serverHost throws at Trim, outside the Try.
    ''' </summary>
    Public Shared Function GetServerLabel(ByVal serverHost As String)
        Dim label As String = Nothing

        If serverHost.Trim.Length = 0 OrElse Common.IsValidHost(serverHost) = False Then
            Return Nothing
        End If

        Try
            Dim connection As New SQLite.SQLiteConnection(DbConfig.ConnectionString)
            connection.Open()
            Dim command As New SQLite.SQLiteCommand(connection)
            command.CommandText = ResourceStrings.SqlSelectServerByHost()
            command.Parameters.AddWithValue(ResourceStrings.ParamHost(), serverHost)
            Dim reader = command.ExecuteReader
            Using reader
                Do While (reader.Read())
                    ' Builds column 0, then LabelSeparator, then the host as passed, then
                    ' LabelSuffix. With several matching rows, only the last row's value is kept.
                    label = reader.GetValue(0) & ResourceStrings.LabelSeparator() & serverHost & ResourceStrings.LabelSuffix()
                Loop
            End Using

            connection.Close()
        Catch ex As Exception
            Common.WriteLog(ResourceStrings.LogErrorPrefix() & ex.Message)
            Return Nothing
        End Try

        Return label
    End Function

    ''' <summary>
    ''' Creates the group table first and then the server table on one connection, then adds the
    ''' default group. Always returns True. Nothing here catches exceptions from opening or running
    ''' the create statements.
    ''' </summary>
    Public Shared Function CreateTables()
        Dim connection As New SQLite.SQLiteConnection
        Using command As New SQLite.SQLiteCommand
            connection.ConnectionString = DbConfig.ConnectionString
            connection.Open()
            command.Connection = connection
            command.CommandText = ResourceStrings.SqlCreateGroupTable()
            command.ExecuteNonQuery()
            command.Connection = connection
            command.CommandText = ResourceStrings.SqlCreateServerTable()
            command.ExecuteNonQuery()
            ' GroupExists and AddGroup each open their own connection while this one is still
            ' open. AddGroup repeats the same existence check and returns False when the group is
            ' already there.
            If Not GroupExists(ResourceStrings.DefaultGroupName()) Then
                AddGroup(ResourceStrings.DefaultGroupName())
            End If
            connection.Close()
        End Using
        Return True
    End Function

End Class
End Namespace
