Imports System.Data.SQLite
Imports System.IO

Namespace 헢
Public Class DataController
    ''' <summary>
    ''' Values stored in BoardType. Search turns each of them into a text label in its first column.
    ''' Insert only checks for duplicates when BoardType is BoardReceived.
    ''' </summary>
    Public Const BoardReceived As Integer = 1
    Public Const BoardSent As Integer = 2
    Public Const BoardTemp As Integer = 3
    ''' <summary>
    ''' StateNone and StateUnread are both 0, so a StatusCode that was never set cannot be told
    ''' apart from unread. Search therefore labels status 0 differently depending on the board.
    ''' </summary>
    Public Const StateNone As Integer = 0
    Public Const StateUnread As Integer = 0
    Public Const StateRead As Integer = 1
    Public Const StateReplied As Integer = 2
    Public Const StateDeleted As Integer = 3
    Public Const StateFailed As Integer = 4
    ''' <summary>
    ''' Passed as the kind argument of UpdateAddressBook, where CountSent picks one counter column
    ''' and any other value picks the second column.
    ''' </summary>
    Public Const CountSent As Integer = 1
    Public Const CountReceived As Integer = 2
    ''' <summary>
    ''' The instance fields hold one mail record. Load fills them from a row, and Insert, Update and
    ''' UpdateStatus write them back. DateText must be a string that DateTime can parse for Update
    ''' and UpdateStatus to run.
    ''' </summary>
    Public DateText, Address, Body, ContactName, AttachmentPath, Tag As String
    Public SavedDate, SentDate As Integer
    Public FileName, FileExtension, MimeType As String
    Public BoardType, StatusCode As Integer '타입 상태코드(받은메일 읽음,안읽음,답장,삭제)
    ''' <summary>
    ''' Set only by Insert, from the scalar result of a second command run on the same connection
    ''' right after the insert succeeds.
    ''' </summary>
    Public RecordKey As Integer '저장 후 생성된 고유키를 담을 변수
    Public HasAttachment, IsCompressed As Boolean '첨부파일이 있는지 여부 및 첨부파일 압축여부
    ''' <summary>
    ''' Stored by Insert in both branches, and read back by Load from column 12, defaulting to 0
    ''' when that column is null.
    ''' </summary>
    Public LinkedIndex As Integer

    ''' <summary>
    ''' Built once when the type is initialised, from Common.DataFolder placed between two fixed
    ''' fragments. EnsureDatabase opens the new file once with a different suffix before it switches
    ''' to this string.
    ''' </summary>
    Public Shared ConnectionString As String = App.ResourceStrings.헟햺() & Common.DataFolder & App.ResourceStrings.헟혨()

    '메일 리스트 불러오기
    Public Shared Function LoadMailList(query As String, Optional custom As Boolean = False, Optional limit As Integer = 0)
        ' The caller's query text is spliced between fixed fragments. With custom=True a different
        ' wrapper is used and limit is ignored. On any fill error the table is still returned,
        ' empty or partly filled, after the error is logged. Open is outside the Try, so a failure
        ' to connect propagates to the caller.
        Dim table As New DataTable
        Dim conn As New SQLiteConnection(ConnectionString)
        conn.Open()
        Dim limitClause = App.ResourceStrings.혜()
        ' For example, limit 50 gives the 헟혂 fragment followed by "50". A limit of 0 leaves the
        ' default fragment in place, so no row cap is added.
        If limit <> 0 Then limitClause = App.ResourceStrings.헟혂() & limit
        Dim sql = App.ResourceStrings.혜()
        If custom = True Then
            sql = App.ResourceStrings.헟헏() & query & App.ResourceStrings.헟혇()
        Else
            sql = App.ResourceStrings.헟혉() & query & App.ResourceStrings.헟혔() & limitClause & App.ResourceStrings.햹헦()
        End If

        Try
            Using adapter As SQLiteDataAdapter = New SQLiteDataAdapter(sql, conn)
                adapter.Fill(table)
            End Using
            ' The connection is not in a Using block, so each exit path closes it by hand.
            conn.Close()
            Return table
        Catch ex As Exception
            Common.WriteLog(App.ResourceStrings.헟헎() & ex.ToString)
            conn.Close()
            Return table
        End Try
    End Function

    '메일 개수 조회하기(총 건수)
    Public Shared Function GetMailCount()
        ' EnsureDatabase runs first so that a missing database file is created before counting.
        ' Any execution error returns 0, which makes an empty store and a failure look the same to
        ' callers such as UpdateUnreadCount.
        EnsureDatabase()
        Dim conn As New SQLiteConnection(ConnectionString)
        conn.Open()
        Dim count As Integer = 0

        Dim cmd As New SQLiteCommand(conn)
        cmd.CommandText = App.ResourceStrings.혩()

        Try
            ' CInt throws on a DBNull scalar. The Catch then turns that into 0.
            count = CInt(cmd.ExecuteScalar)
            conn.Close()
            Return count
        Catch ex As Exception
            conn.Close()
            Return 0
        End Try
    End Function

    '메일 개수를 설정 파일에 기록하기
    Public Shared Function UpdateUnreadCount(Optional total As Integer = 0)
        ' A positive total is used as given. Zero or a negative value triggers a fresh count
        ' through GetMailCount. The result always returns True, even when the settings file is
        ' missing and only a log line is written.
        Dim count As Integer
        If total > 0 Then
            count = total
        Else
            count = CInt(GetMailCount())
        End If
        If File.Exists(Common.DataFolder & App.ResourceStrings.헙()) Then

            ' The existing file text is passed through 혛.햹혬.Decrypt and split on '|'. Only
            ' parts(0) is kept, so the file must already hold at least that field.
            Dim parts = 혛.햹혬.Decrypt(File.ReadAllText(Common.DataFolder & App.ResourceStrings.헙())).Split("|"c)
            Dim wr As StreamWriter

            ' The writer opens with append set to False, so the file is fully overwritten. Only
            ' the first field and the new count survive, and any later '|' fields are dropped.
            wr = My.Computer.FileSystem.OpenTextFileWriter(Common.DataFolder & App.ResourceStrings.헙(), False)
            wr.WriteLine(혛.햹혬.Encrypt(parts(0) & App.ResourceStrings.헟헂() & count))
            wr.Close()
        Else
            Common.WriteLog(App.ResourceStrings.헟헅())
        End If
        Return True

    End Function

    '검색하기
    Public Shared Function Search(Optional fromDate As String = "", Optional toDate As String = "", Optional addressFilter As String = "", Optional nameFilter As String = "", Optional contentFilter As String = "", Optional typeFilter As Integer = 0, Optional stateFilter As Integer = 0, Optional extraFilter As Integer? = Nothing)
        ' The WHERE condition starts from a fixed fragment. One clause is appended for each filter
        ' that is set. Dates become milliseconds since the Unix epoch. Any parse failure in this
        ' first Try is logged and returns an empty table before the database is touched.
        Dim table As New DataTable

        Dim condition = App.ResourceStrings.헟햼()

        Dim cache As New Dictionary(Of String, String)

        Try
            ' Null strings are replaced with the blank fragment so that the Trim calls and
            ' comparisons below do not throw on Nothing.
            If fromDate Is Nothing Then fromDate = App.ResourceStrings.혜()
            If toDate Is Nothing Then toDate = App.ResourceStrings.혜()
            If addressFilter Is Nothing Then addressFilter = App.ResourceStrings.혜()
            If nameFilter Is Nothing Then nameFilter = App.ResourceStrings.혜()
            If contentFilter Is Nothing Then contentFilter = App.ResourceStrings.혜()
            ' Comparing an Integer with Nothing means comparing it with 0, so this line never
            ' changes typeFilter.
            If typeFilter = Nothing Then typeFilter = 0
            ' A missing extraFilter becomes -1 so that the later "> -1" test skips it. Unlike
            ' typeFilter and stateFilter, a value of 0 here is a real filter.
            If extraFilter Is Nothing Then extraFilter = -1
            If fromDate.Trim <> App.ResourceStrings.혜() Then
                ' DateTime.Parse gives a local or unspecified time, and subtraction ignores Kind.
                ' So "1970-01-02" yields 86400000 whatever the machine's time zone: the wall-clock
                ' time is treated as UTC.
                Dim fromMs As Double = DateTime.Parse(fromDate).Subtract(New DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc)).TotalMilliseconds
                condition = condition & App.ResourceStrings.헟혓() & fromMs
            End If
            If toDate.Trim <> App.ResourceStrings.혜() Then
                Dim toMs As Double = DateTime.Parse(toDate).Subtract(New DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc)).TotalMilliseconds
                condition = condition & App.ResourceStrings.헟헳() & toMs
            End If
            If addressFilter <> App.ResourceStrings.혜() Then
                ' In the user's text, every 헝혭 fragment is replaced with 헽헹 before the text is
                ' placed between the 헟혥 and 헽헔 fragments. The same treatment applies to the name
                ' and content filters below.
                condition = condition & App.ResourceStrings.헟혥() & addressFilter.Replace(App.ResourceStrings.헝혭(), App.ResourceStrings.헽헹()) & App.ResourceStrings.헽헔()
            End If
            If nameFilter <> App.ResourceStrings.혜() Then
                condition = condition & App.ResourceStrings.헟혋() & nameFilter.Replace(App.ResourceStrings.헝혭(), App.ResourceStrings.헽헹()) & App.ResourceStrings.헽헔()
            End If
            If contentFilter <> App.ResourceStrings.혜() Then
                condition = condition & App.ResourceStrings.혬헢() & contentFilter.Replace(App.ResourceStrings.헝혭(), App.ResourceStrings.헽헹()) & App.ResourceStrings.헽헔()
            End If

            ' For typeFilter and stateFilter, 0 or a negative value means no filter, so
            ' StateUnread (0) cannot be searched for on its own.
            If typeFilter > 0 Then
                condition = condition & App.ResourceStrings.혬헽() & typeFilter
            End If
            If stateFilter > 0 Then
                condition = condition & App.ResourceStrings.혬헊() & stateFilter
            End If

            If extraFilter > -1 Then
                condition = condition & App.ResourceStrings.혬헝() & extraFilter
            End If

        Catch ex As Exception
            Common.WriteLog(App.ResourceStrings.혬햻())
            Return table
        End Try

        Try
            ' Runs before querying so that a first search on a fresh install creates the database
            ' file instead of failing.
            EnsureDatabase()
            Using conn As New SQLiteConnection(ConnectionString)
            conn.Open()
            Using adapter As SQLiteDataAdapter = New SQLiteDataAdapter(App.ResourceStrings.혬허() & condition & App.ResourceStrings.혬햹(), conn)
                adapter.Fill(table)
            End Using
            End Using
            ' ToTable(False, ...) projects eight named columns in the listed order and keeps
            ' duplicate rows. The renames below rely on that position order.
            Dim view As New DataView(table)
            Dim dt As New DataTable
            dt = view.ToTable(False, App.ResourceStrings.헓(), App.ResourceStrings.허혞(), App.ResourceStrings.허헂(), App.ResourceStrings.허헑(), App.ResourceStrings.허햵(), App.ResourceStrings.허혍(), App.ResourceStrings.허혔(), App.ResourceStrings.허헕())
            dt.Columns(0).ColumnName = App.ResourceStrings.헽혌()
            dt.Columns(1).ColumnName = App.ResourceStrings.혬헟()
            dt.Columns(2).ColumnName = App.ResourceStrings.혬혬()
            dt.Columns(3).ColumnName = App.ResourceStrings.헝혯()
            dt.Columns(4).ColumnName = App.ResourceStrings.햹헥()
            dt.Columns(5).ColumnName = App.ResourceStrings.햹혞()
            dt.Columns(6).ColumnName = App.ResourceStrings.허혈()
            dt.Columns(7).ColumnName = App.ResourceStrings.혬햴()
            ' Inserting a string column at ordinal 0 shifts the eight projected columns to
            ' positions 1–8, and the column appended next sits at 9. So row(2) is the second
            ' projected column, read as the board type, and row(8) is the eighth, read as the
            ' status.
            dt.Columns.Add(App.ResourceStrings.혬헵(), GetType(String)).SetOrdinal(0)
            dt.Columns.Add(App.ResourceStrings.헊혮(), GetType(String))

            For Each row As DataRow In dt.Rows
                ' Board values other than the three constants leave column 0 null.
                If row(2) = BoardReceived Then row(0) = App.ResourceStrings.혬혮()
                If row(2) = BoardSent Then row(0) = App.ResourceStrings.혬햶()
                If row(2) = BoardTemp Then row(0) = App.ResourceStrings.혬형()

                ' Status 0 gets one label for sent or temp mail and another (set three lines down)
                ' for received mail. Codes outside 0–4 leave column 9 null.
                If row(8) = StateUnread And (row(2) = BoardSent Or row(2) = BoardTemp) Then row(9) = App.ResourceStrings.혬헧()
                If row(8) = StateRead Then row(9) = App.ResourceStrings.혬혝()
                If row(8) = StateDeleted Then row(9) = App.ResourceStrings.헊헗()
                If row(8) = StateUnread And row(2) = BoardReceived Then row(9) = App.ResourceStrings.혬혡()
                If row(8) = StateReplied Then row(9) = App.ResourceStrings.혬혖()
                If row(8) = StateFailed Then row(9) = App.ResourceStrings.혬혚()

                ' Both address columns share one cache across all rows, so each resolvable key
                ' reaches Phonebook.FindName only once per search. A DBNull value makes CStr
                ' throw, and the Catch then returns the raw filled table instead of dt.
                row(5) = ResolveAddress(CStr(row(5)), cache)
                row(6) = ResolveAddress(CStr(row(6)), cache)
            Next
            ' Every column except 8 is made read-only, so the status column is the only one left
            ' writable in the returned table.
            dt.Columns(0).ReadOnly = True
            dt.Columns(1).ReadOnly = True
            dt.Columns(2).ReadOnly = True
            dt.Columns(3).ReadOnly = True
            dt.Columns(4).ReadOnly = True
            dt.Columns(5).ReadOnly = True
            dt.Columns(6).ReadOnly = True
            dt.Columns(7).ReadOnly = True
            dt.Columns(9).ReadOnly = True
            Return dt
        Catch ex As Exception
            Common.WriteLog(App.ResourceStrings.헟헎() & ex.ToString)
            Return table
        End Try
    End Function

    ''' <summary>
    ''' On a cache hit the stored name is returned. Otherwise Phonebook.FindName is asked. A result
    ''' that is neither Nothing nor empty is cached and returned, and anything else returns the key
    ''' unchanged. Unresolved keys are never cached, so they are looked up again each time. When
    ''' cache is Nothing, nothing is stored.
    ''' </summary>
    Shared Function ResolveAddress(key As String, ByRef cache As Dictionary(Of String, String))
        If cache IsNot Nothing AndAlso cache.ContainsKey(key) Then
            Return cache(key)
        Else
            Dim resolved As String = CStr(Phonebook.FindName(key))
            If resolved <> Nothing Then
                If cache IsNot Nothing Then
                    cache.Add(key, resolved)
                End If

                Return resolved
            Else
                Return key
            End If
        End If
    End Function

    '새로운 메일 적재 함수
    Public Function Insert()
        ' Received mail whose FileExtension and Body already match a row through Exists is skipped
        ' and returns False. That check runs on its own connection before this one opens.
        EnsureDatabase()
        If BoardType = BoardReceived And Exists(FileExtension, Body) Then
            Return False
        End If
        Dim conn As New SQLiteConnection(ConnectionString)
        conn.Open()
        Try
            ' This appends to the AttachmentPath field itself, so calling Insert twice on the same
            ' instance appends the fragment twice.
            If BoardType <> 1 And 혛.햹헸 = False Then AttachmentPath = AttachmentPath & App.ResourceStrings.혬혫()
            Dim cmd As New SQLiteCommand(conn)

            Dim dateMs As Double
            Dim parsed As DateTime
            ' DateText that cannot be parsed falls back to the current local time, converted the
            ' same way as in Search.
            If DateTime.TryParse(DateText, parsed) Then
                dateMs = parsed.Subtract(New DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc)).TotalMilliseconds
            Else
                dateMs = Date.Now.Subtract(New DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc)).TotalMilliseconds
            End If
            ' Replied and failed mail use a command that carries HasAttachment, IsCompressed and
            ' StatusCode but no file name, extension, MIME type or dates. This branch also never
            ' touches the address book counters.
            If StatusCode = StateReplied Or StatusCode = StateFailed Then
                cmd.CommandText = App.ResourceStrings.혬헸()
                With cmd.Parameters
                    .Add(New SQLiteParameter(App.ResourceStrings.혬혜(), BoardType))
                    .Add(New SQLiteParameter(App.ResourceStrings.혬혠(), dateMs))
                    .Add(New SQLiteParameter(App.ResourceStrings.혬헺(), Address))
                    .Add(New SQLiteParameter(App.ResourceStrings.혬헾(), Body))
                    .Add(New SQLiteParameter(App.ResourceStrings.혬헹(), ContactName))
                    .Add(New SQLiteParameter(App.ResourceStrings.혬헿(), AttachmentPath))
                    .Add(New SQLiteParameter(App.ResourceStrings.혬헍(), Tag))
                    .Add(New SQLiteParameter(App.ResourceStrings.혬헶(), HasAttachment))
                    .Add(New SQLiteParameter(App.ResourceStrings.혬혘(), IsCompressed))
                    .Add(New SQLiteParameter(App.ResourceStrings.혬햸(), LinkedIndex))
                    .Add(New SQLiteParameter(App.ResourceStrings.혬헗(), StatusCode))
                End With

            Else
                ' Comparing an Integer with Nothing is a check for 0, so this assignment has no
                ' effect.
                If StatusCode = Nothing Then StatusCode = 0
                cmd.CommandText = App.ResourceStrings.혬헠()
                With cmd.Parameters
                    .Add(New SQLiteParameter(App.ResourceStrings.혬혜(), BoardType))
                    .Add(New SQLiteParameter(App.ResourceStrings.혬혠(), dateMs))
                    .Add(New SQLiteParameter(App.ResourceStrings.혬헺(), Address))
                    .Add(New SQLiteParameter(App.ResourceStrings.혬헾(), Body))
                    .Add(New SQLiteParameter(App.ResourceStrings.혬헹(), ContactName))
                    .Add(New SQLiteParameter(App.ResourceStrings.혬헿(), AttachmentPath))
                    .Add(New SQLiteParameter(App.ResourceStrings.혬헍(), Tag))
                    .Add(New SQLiteParameter(App.ResourceStrings.혬헗(), StatusCode))
                    .Add(New SQLiteParameter(App.ResourceStrings.혬혌(), FileName))
                    .Add(New SQLiteParameter(App.ResourceStrings.혬헐(), FileExtension))
                    .Add(New SQLiteParameter(App.ResourceStrings.혬혳(), MimeType))
                    .Add(New SQLiteParameter(App.ResourceStrings.혬혃(), SavedDate))
                    .Add(New SQLiteParameter(App.ResourceStrings.혬험(), SentDate))
                    .Add(New SQLiteParameter(App.ResourceStrings.혬햸(), LinkedIndex))
                End With
                ' The counters are bumped through UpdateAddressBook on a separate connection
                ' before ExecuteNonQuery runs, so they are updated even when the insert below
                ' fails. Sent mail is counted only when StatusCode is 0.
                If BoardType = BoardReceived Then
                    UpdateAddressBook(Address, CountReceived)
                End If
                If BoardType = BoardSent And StatusCode = Nothing Then UpdateAddressBook(Address, CountSent)
            End If
            cmd.ExecuteNonQuery()

            ' The same command object is reused, so the insert's parameters stay attached while
            ' the key query runs.
            cmd.CommandText = App.ResourceStrings.헳()

            RecordKey = CInt(cmd.ExecuteScalar())

        Catch ex As Exception
            ' Only ex.Message is logged here, not the stack trace. Failure returns False and
            ' leaves RecordKey unchanged.
            Common.WriteLog(App.ResourceStrings.혬혭() & ex.Message)
            conn.Close()
            Return (False)
        End Try
        conn.Close()
        Return (True)
    End Function

    '메세지 상태만 변경
    Public Function UpdateStatus(id As Integer)
        ' There is no Try, so a DateText that cannot be parsed or an SQL error propagates to the
        ' caller. The format template receives {0}=dateMs, {1}=FileName, {2}=FileExtension and
        ' {3}=id. Afterwards the sent counter for Address is always incremented.
        Dim conn As New SQLiteConnection(ConnectionString)
        conn.Open()
        Dim cmd As New SQLiteCommand(conn)
        Dim dateMs As Double = DateTime.Parse(DateText).Subtract(New DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc)).TotalMilliseconds

        cmd.CommandText = String.Format(App.ResourceStrings.혬헮(), dateMs, FileName, FileExtension, id)
        cmd.ExecuteNonQuery()
        conn.Close()
        UpdateAddressBook(Address, CountSent)
        Return True
    End Function

    ''' <summary>
    ''' Writes the date, address, body, flags and status of row id through named parameters.
    ''' ContactName, AttachmentPath, Tag and LinkedIndex are not sent. Errors propagate, and True is
    ''' returned whenever no exception occurs.
    ''' </summary>
    Public Function Update(id As Integer)
        Dim conn As New SQLiteConnection(ConnectionString)
        conn.Open()
        Dim cmd As New SQLiteCommand(conn)
        Dim dateMs As Double = DateTime.Parse(DateText).Subtract(New DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc)).TotalMilliseconds
        cmd.CommandText = App.ResourceStrings.혬헴()
        ' The date and status parameter names (혬햷, 혀) differ from the ones Insert uses for the
        ' same fields (혬혠, 혬헗).
        cmd.Parameters.AddWithValue(App.ResourceStrings.혬햷(), dateMs)
        cmd.Parameters.AddWithValue(App.ResourceStrings.혬헺(), Address)
        cmd.Parameters.AddWithValue(App.ResourceStrings.혬헾(), Body)
        cmd.Parameters.AddWithValue(App.ResourceStrings.혬혘(), IsCompressed)
        cmd.Parameters.AddWithValue(App.ResourceStrings.혬헶(), HasAttachment)
        cmd.Parameters.AddWithValue(App.ResourceStrings.혀(), StatusCode)
        cmd.Parameters.AddWithValue(App.ResourceStrings.혞(), id)
        cmd.ExecuteNonQuery()
        conn.Close()
        Return True
    End Function

    '주소록 불러오기
    Public Shared Function LoadAddressBook()
        ' After filling, a new row with the 혬헇 column set to the blank fragment is inserted at
        ' index 0, so the list always starts with an empty entry. If filling or that assignment
        ' fails, the table comes back without the extra row.
        Dim table As New DataTable
        Dim conn As New SQLiteConnection(ConnectionString)
        conn.Open()
        Try
            Using adapter As SQLiteDataAdapter = New SQLiteDataAdapter(App.ResourceStrings.혬헔(), conn)
                adapter.Fill(table)
            End Using
            conn.Close()

            Dim emptyRow = table.NewRow()
            emptyRow(App.ResourceStrings.혬헇()) = App.ResourceStrings.혜()
            table.Rows.InsertAt(emptyRow, 0)
            Return table
        Catch ex As Exception
            Common.WriteLog(App.ResourceStrings.헟헎() & ex.ToString)
            conn.Close()
        End Try
        Return table

    End Function

    ''' <summary>
    ''' Follows the same pattern as LoadAddressBook, adding a blank first row, but closes the
    ''' connection once after the Try on both paths.
    ''' </summary>
    Public Shared Function LoadGroups()
        Dim table As New DataTable
        Dim conn As New SQLiteConnection(ConnectionString)

        conn.Open()
        Try
            Using adapter As SQLiteDataAdapter = New SQLiteDataAdapter(App.ResourceStrings.혬혤(), conn)
                adapter.Fill(table)
            End Using
            Dim emptyRow = table.NewRow()
            emptyRow(App.ResourceStrings.혬헇()) = App.ResourceStrings.혜()
            table.Rows.InsertAt(emptyRow, 0)
        Catch ex As Exception
            Common.WriteLog(App.ResourceStrings.헟헎() & ex.ToString)
        End Try
        conn.Close()
        Return table
    End Function

    Public Shared Function LoadContacts(Optional filter As String = Nothing)
        Dim table As New DataTable
        Dim cmd As New SQLiteCommand
        Dim conn As New SQLiteConnection(ConnectionString)

        conn.Open()
        Try
            cmd = conn.CreateCommand
            If filter = Nothing Then
                cmd.CommandText = App.ResourceStrings.혬혟()
            Else
                cmd.CommandText = App.ResourceStrings.혬헆()
                cmd.Parameters.AddWithValue(App.ResourceStrings.혬햽(), filter)
            End If
            Using adapter As SQLiteDataAdapter = New SQLiteDataAdapter(cmd)
                adapter.Fill(table)
            End Using
        Catch ex As Exception
            Common.WriteLog(App.ResourceStrings.헟헎() & ex.ToString)
        End Try
        conn.Close()
        Return table
    End Function

    ''' <summary>
    ''' An id of 0 returns False without touching the database. Any other id is appended to the
    ''' statement text, and True is returned even when no row matched. Errors propagate.
    ''' </summary>
    Public Shared Function DeleteMail(id As Integer)
        If id = 0 Then
            Return False
        End If
        Dim conn As New SQLiteConnection(ConnectionString)

        conn.Open()
        Dim cmd As New SQLiteCommand(conn)
        cmd.CommandText = App.ResourceStrings.혬헡() & id
        cmd.ExecuteNonQuery()
        conn.Close()
        Return True
    End Function

    ''' <summary>
    ''' An id of 0 returns False. Each row read overwrites the fields, so with several rows the last
    ''' one wins. With no rows, the fields keep their old values and True is still returned.
    ''' FileExtension, MimeType, SavedDate and SentDate are never set here.
    ''' </summary>
    Public Function Load(id As Integer)
        If id = 0 Then
            Return False
        End If
        Try
            Using conn As New SQLiteConnection(ConnectionString)

            conn.Open()
            Dim cmd As New SQLiteCommand(conn)
            cmd.CommandText = App.ResourceStrings.혬협() & id
            Dim reader As SQLiteDataReader
            reader = cmd.ExecuteReader
            Using reader
                While reader.Read = True
                    id = CInt(reader.GetInt64(0))
                    BoardType = reader.GetInt16(1)
                    ' Null text columns become the blank fragment. Column 8, the status, is read
                    ' without a null check, so a null there throws and Load returns False.
                    DateText = If(IsDBNull(reader.GetValue(2)), App.ResourceStrings.혜(), reader.GetValue(2))
                    Address = If(IsDBNull(reader.GetValue(3)), App.ResourceStrings.혜(), reader.GetValue(3))
                    Body = If(IsDBNull(reader.GetValue(4)), App.ResourceStrings.혜(), reader.GetValue(4))
                    ContactName = If(IsDBNull(reader.GetValue(5)), App.ResourceStrings.혜(), reader.GetValue(5))
                    AttachmentPath = If(IsDBNull(reader.GetValue(6)), App.ResourceStrings.혜(), reader.GetValue(6))
                    Tag = If(IsDBNull(reader.GetValue(7)), App.ResourceStrings.혜(), reader.GetValue(7))
                    FileName = If(IsDBNull(reader.GetValue(9)), App.ResourceStrings.혜(), reader.GetValue(9))
                    ' A null flag becomes 0, which converts to False for the Boolean fields.
                    HasAttachment = If(IsDBNull(reader.GetValue(10)), 0, reader.GetValue(10))
                    IsCompressed = If(IsDBNull(reader.GetValue(11)), 0, reader.GetValue(11))
                    StatusCode = reader.GetInt16(8)
                    LinkedIndex = If(IsDBNull(reader.GetValue(12)), 0, reader.GetValue(12))
                End While
            End Using

            End Using
        Catch ex As Exception
            Common.WriteLog(App.ResourceStrings.혬헎() & ex.Message & App.ResourceStrings.햷())
            Return False
        End Try
        Return True
    End Function

    '수신메일 리스트에서 아래에 뜨는 첨부파일 리스트 나오는 함수
    Public Shared Function LoadReceivedFiles()
        ' Uses the same blank-first-row pattern as LoadAddressBook, over a different fixed query.
        Dim table As New DataTable
        Dim conn As New SQLiteConnection(ConnectionString)
        conn.Open()
        Try
            Using adapter As SQLiteDataAdapter = New SQLiteDataAdapter(App.ResourceStrings.혬헓(), conn)
                adapter.Fill(table)
            End Using
            conn.Close()

            Dim emptyRow = table.NewRow()
            emptyRow(App.ResourceStrings.혬헇()) = App.ResourceStrings.혜()
            table.Rows.InsertAt(emptyRow, 0)
            Return table
        Catch ex As Exception
            Common.WriteLog(App.ResourceStrings.헟헎() & ex.ToString)
            conn.Close()
        End Try
        Return table
    End Function

    '수신메일 상태 변경 함수
    Public Shared Function UpdateReceivedStatus(key As String, addressValue As String, dateValue As String, code As Integer)
        ' The existence check uses the address as passed in. Normalisation with
        ' Common.NormalizeNumber happens only afterwards, for the statement itself.
        If Exists(key, addressValue) = False Then
            Return False
        End If
        Dim state As Integer = 0
        Dim conn As New SQLiteConnection(ConnectionString)
        conn.Open()
        Dim cmd As New SQLiteCommand(conn)
        ' There is no Try, so a dateValue that cannot be parsed throws to the caller.
        Dim dateMs As Double = DateTime.Parse(dateValue).Subtract(New DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc)).TotalMilliseconds
        addressValue = Common.NormalizeNumber(addressValue)
        ' Ranges map code to a stored state. For example, 40 falls in 32–63 and gives 2. Negative
        ' codes and codes above 127 leave state at 0.
        If code >= 0 And code <= 31 Then state = 1
        If code >= 32 And code <= 63 Then state = 2
        If code >= 64 And code <= 127 Then state = 3
        ' The date, state, key and normalised address are spliced into the statement text between
        ' fixed fragments.
        cmd.CommandText = App.ResourceStrings.혬혲() & dateMs & App.ResourceStrings.혬헦() & state & App.ResourceStrings.혬헤() & key & App.ResourceStrings.혬헃() & addressValue & App.ResourceStrings.헽헔()
        cmd.ExecuteNonQuery()
        conn.Close()
        Return True

    End Function

    ''' <summary>
    ''' For each mail row, the file rows linked through its 혬혙 value are fetched. Only when their
    ''' number equals the mail's 혬헼 value is the mail rebuilt and the second statement run. Mails
    ''' with a mismatched count are left as they are. Any error is logged and stops the loop, but
    ''' True is always returned.
    ''' </summary>
    Public Shared Function RepairAttachments()
        Dim mails As New DataTable
        Dim files As New DataTable
        EnsureDatabase()
        Dim conn As New SQLiteConnection(ConnectionString)
        conn.Open()
        Try
            Using adapter As SQLiteDataAdapter = New SQLiteDataAdapter(App.ResourceStrings.혬혛(), conn)
                adapter.Fill(mails)
            End Using

            For Each mailRow As DataRow In mails.Rows
                ' Clear empties the rows but keeps the columns, so one table can be reused for
                ' every mail.
                files.Clear()
                Using fileAdapter As SQLiteDataAdapter = New SQLiteDataAdapter(App.ResourceStrings.혬혎() & mailRow(App.ResourceStrings.혬혙()) & App.ResourceStrings.혬혱(), conn)
                    fileAdapter.Fill(files)
                End Using

                If files.Rows.Count = mailRow(App.ResourceStrings.혬헼()) Then

                    ' For example, two files "a" and "b" give names "ab", with no separator, while
                    ' each path is followed by the 허혨 fragment.
                    Dim names = App.ResourceStrings.혜()
                    Dim paths = App.ResourceStrings.혜()
                    For Each fileRow As DataRow In files.Rows
                        names = names & fileRow(App.ResourceStrings.허혔())
                        paths = paths & fileRow(App.ResourceStrings.혬헖()) & App.ResourceStrings.허혨()
                    Next

                    ' The mail is updated by its 헓 value through String.Format, with {0}=names,
                    ' {1}=paths and {2}=the id.
                    Dim cmd As New SQLiteCommand(conn) With {.CommandText = String.Format(App.ResourceStrings.혬헷(), names, paths, mailRow(App.ResourceStrings.헓()))}
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = String.Format(App.ResourceStrings.혬헁(), mailRow(App.ResourceStrings.혬혙()))
                    cmd.ExecuteNonQuery()
                End If
            Next

            conn.Close()
        Catch ex As Exception
            Common.WriteLog(App.ResourceStrings.헟헎() & ex.ToString)
            conn.Close()
        End Try
        Return True
    End Function

    Public Shared Function Exists(key As String, content As String)
        ' A key equal to the 햹헩 fragment or the blank fragment returns False without querying.
        ' Insert relies on this, passing FileExtension as the key.
        If key = App.ResourceStrings.햹헩() Or key = App.ResourceStrings.혜() Then
            Return False
        End If
        Dim count As Integer = 0

        Dim conn As New SQLiteConnection(ConnectionString)

        conn.Open()
        Try
            ' The content value appears twice in the statement, between different fixed fragments.
            ' Any count above zero means a match.
            Using cmd As SQLiteCommand = New SQLiteCommand(App.ResourceStrings.혬헒() & key & App.ResourceStrings.혬헱() & content & App.ResourceStrings.혬헚() & content & App.ResourceStrings.혬혏(), conn)
                count = CInt(cmd.ExecuteScalar())
            End Using
            If count > 0 Then
                conn.Close()
                Return True
            End If


        Catch ex As Exception
            conn.Close()
            Common.WriteLog(App.ResourceStrings.헟헎() & ex.ToString)
        End Try
        conn.Close()
        Return False
    End Function

    Public Shared Function UpdateAddressBook(addressValue As String, Optional kind As Integer = CountSent)
        ' CountSent selects the 혬헯 column, and any other kind selects 혬헌. The address is used
        ' exactly as given, without normalisation.
        Dim column As String = App.ResourceStrings.혜()
        If kind = CountSent Then
            column = App.ResourceStrings.혬헯()
        Else
            column = App.ResourceStrings.혬헌()
        End If
        Dim count As Integer = 0

        Dim conn As New SQLiteConnection(ConnectionString)

        conn.Open()
        Try
            Using countCmd As SQLiteCommand = New SQLiteCommand(App.ResourceStrings.혬혧() & addressValue & App.ResourceStrings.헽헔(), conn)
                count = CInt(countCmd.ExecuteScalar())
            End Using
            ' An address that already has a row is updated through a statement naming the column
            ' twice. Otherwise a new row is inserted with that column set.
            If count > 0 Then
                Using cmd As SQLiteCommand = New SQLiteCommand(App.ResourceStrings.혬현() & column & App.ResourceStrings.혬혣() & column & App.ResourceStrings.혬헩() & addressValue & App.ResourceStrings.헽헔(), conn)
                    cmd.ExecuteNonQuery()
                End Using
            Else
                Using cmd As SQLiteCommand = New SQLiteCommand(App.ResourceStrings.혬혩() & column & App.ResourceStrings.혬헙() & addressValue & App.ResourceStrings.혬헬(), conn)
                    cmd.ExecuteNonQuery()
                End Using

            End If
            ' This runs inside the Try, so a failure while rewriting the settings file also makes
            ' this method return False.
            UpdateUnreadCount(0)
        Catch ex As Exception
            Common.WriteLog(App.ResourceStrings.헟헎() & ex.ToString)
            conn.Close()
            Return False
        End Try
        conn.Close()
        Return True

    End Function

    ''' <summary>
    ''' Creates the parent folder and the data folder if either is missing. When the database file
    ''' is absent, it creates the file, sets its password and runs three setup statements.
    ''' Everything happens outside a Try, so failures propagate, and True is returned otherwise.
    ''' </summary>
    Public Shared Function EnsureDatabase()
        If Not My.Computer.FileSystem.DirectoryExists(Common.DataFolderParent) Then
            System.IO.Directory.CreateDirectory(Common.DataFolderParent)
        End If
        If Not My.Computer.FileSystem.DirectoryExists(Common.DataFolder) Then
            System.IO.Directory.CreateDirectory(Common.DataFolder)
        End If

        If Not File.Exists(Common.DataFolder & App.ResourceStrings.헬()) Then
            Common.WriteLog(App.ResourceStrings.혬헲())
            SQLiteConnection.CreateFile(Common.DataFolder & App.ResourceStrings.헬())

            Dim conn As New SQLiteConnection

            Using cmd As New SQLiteCommand
                ' The new file is first opened through a different connection string so that
                ' ChangePassword can run. Only after that is it reopened with the shared
                ' ConnectionString for the setup statements.
                conn.ConnectionString = App.ResourceStrings.헟햺() & Common.DataFolder & App.ResourceStrings.혬헛()
                conn.Open()
                conn.ChangePassword(App.ResourceStrings.혬헻())
                conn.Close()
                conn.ConnectionString = ConnectionString
                conn.Open()
                cmd.Connection = conn
                cmd.CommandText = App.ResourceStrings.혬혐()
                cmd.ExecuteNonQuery()
                cmd.Connection = conn
                cmd.CommandText = App.ResourceStrings.혬혅()
                cmd.ExecuteNonQuery()
                cmd.Connection = conn
                cmd.CommandText = App.ResourceStrings.혬헜()
                cmd.ExecuteNonQuery()
                conn.Close()
            End Using
            ' The settings file is created only alongside a newly created database. It holds the
            ' database file's creation time followed by a fixed fragment, passed through
            ' 혛.햹혬.Encrypt. If the database already exists, a missing settings file is not
            ' recreated here.
            If Not File.Exists(Common.DataFolder & App.ResourceStrings.헙()) Then
                Dim wr As StreamWriter

                wr = My.Computer.FileSystem.OpenTextFileWriter(Common.DataFolder & App.ResourceStrings.헙(), False)
                wr.WriteLine(혛.햹혬.Encrypt(File.GetCreationTime(Common.DataFolder & App.ResourceStrings.헬()) & App.ResourceStrings.혬혒()))
                wr.Close()
            End If
        End If
        Return True
    End Function
End Class
End Namespace
