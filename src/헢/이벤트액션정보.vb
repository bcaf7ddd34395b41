Namespace 헢
    ''' <summary>
    ''' An event rule (auto-reply): conditions on an incoming message and the actions to take
    ''' (table EventRules of the program's database; each property is a column of that name).
    ''' </summary>
    Public Class 이벤트액션정보
        Public Property EventName As String = ""
        Public Property Flags As String = ""
        Public Property Priority As Integer
        Public Property Active As Boolean
        Public Property UseConditionContent As Boolean
        Public Property UseConditionDate As Boolean
        Public Property UseConditionDevice As Boolean
        Public Property UseConditionHours As Boolean
        Public Property UseConditionSender As Boolean
        Public Property UseActionCmd As Boolean
        Public Property UseActionEmail As Boolean
        Public Property UseActionResponse As Boolean
        Public Property UseActionSms As Boolean
        Public Property UseActionUrl As Boolean
        Public Property ConditionDateFrom As Date = Today
        Public Property ConditionDateTo As Date = Today
        Public Property ConditionTimeFrom As Date = Today
        Public Property ConditionTimeTo As Date = Today
        Public Property ConditionSender As String = ""
        Public Property ConditionDevice As String = ""
        Public Property ConditionContent As String = ""
        Public Property ResponseContent As String = ""
        Public Property SmsContent As String = ""
        Public Property SmsDevice As String = ""
        Public Property SmsRecipient As String = ""
        Public Property EmailContent As String = ""
        Public Property EmailRecipient As String = ""
        Public Property EmailSubject As String = ""
        Public Property Url As String = ""
        Public Property Command As String = ""

        Private Shared ReadOnly Fields As Reflection.PropertyInfo() = GetType(이벤트액션정보).GetProperties()

        ''' <summary>The flag choices: the rule engine's options, as items with a text (헝혧) and a value (헝헌).</summary>
        Public Shared Function 플래그목록() As List(Of FlagItem)
            Return 혟.헢().Select(Function(flag) New FlagItem With {.헝혧 = flag.Value, .헝헌 = flag.Key}).ToList()
        End Function

        Public Class FlagItem
            Public Property 헝혧 As String
            Public Property 헝헌 As String
        End Class

        Public Shared Sub CreateTable()
            Execute("CREATE TABLE IF NOT EXISTS EventRules (Id INTEGER PRIMARY KEY AUTOINCREMENT, " & String.Join(", ", Fields.Select(Function(f) f.Name)) & ")", Nothing)
        End Sub

        Public Function Insert() As Boolean
            Return Execute("INSERT INTO EventRules (" & String.Join(", ", Fields.Select(Function(f) f.Name)) & ") VALUES (" & String.Join(", ", Fields.Select(Function(f) "@" & f.Name)) & ")", Me) = 1
        End Function

        Public Function Update(id As Integer) As Boolean
            Return Execute("UPDATE EventRules SET " & String.Join(", ", Fields.Select(Function(f) f.Name & " = @" & f.Name)) & " WHERE Id = " & CInt(id), Me) = 1
        End Function

        Public Shared Sub Delete(id As Integer)
            Execute("DELETE FROM EventRules WHERE Id = " & CInt(id), Nothing)
        End Sub

        Public Sub Load(id As Integer)
            For Each row As DataRow In List("WHERE Id = " & CInt(id)).Rows
                For Each field In Fields
                    field.SetValue(Me, Convert.ChangeType(row(field.Name), field.PropertyType))
                Next
            Next
        End Sub

        ''' <summary>The rules, highest priority first (every column, Id first).</summary>
        Public Shared Function List(Optional filter As String = "") As DataTable
            Return DBManager.DbConfig.Fill("SELECT * FROM EventRules " & filter & " ORDER BY Priority DESC, Id")
        End Function

        Private Shared Function Execute(sql As String, rule As 이벤트액션정보) As Integer
            Dim values = If(rule Is Nothing, {}, Fields.SelectMany(Function(field) {"@" & field.Name, field.GetValue(rule)}).ToArray())
            Return DBManager.DbConfig.Execute(sql, values)
        End Function
    End Class

    ''' <summary>A queued message under its hidden names: the outgoing queue (Common.SmsMessage).</summary>
    Public Class 헡
        Inherits Common.SmsMessage
        ''' <summary>The rule store's connection, the message store's (DataController's).</summary>
        Public Shared ReadOnly Property 햻혣 As String = DataController.ConnectionString
        Public Property 햻헨 As String
            Get
                Return ModuleKey
            End Get
            Set(value As String)
                ModuleKey = value
            End Set
        End Property
        Public Property 햻혰 As String
            Get
                Return ModuleName
            End Get
            Set(value As String)
                ModuleName = value
            End Set
        End Property
        Public Property 햻혦 As String
            Get
                Return ReceiverNumber
            End Get
            Set(value As String)
                ReceiverNumber = value
            End Set
        End Property
        Public Property 햻헄 As String
            Get
                Return ReserveTime
            End Get
            Set(value As String)
                ReserveTime = value
            End Set
        End Property
        Public Property 햻혪 As String
            Get
                Return Content
            End Get
            Set(value As String)
                Content = value
            End Set
        End Property
        Public Property 햻햾 As Integer
            Get
                Return DeliveryType
            End Get
            Set(value As Integer)
                DeliveryType = value
            End Set
        End Property
        Public Property 햻헭 As Integer
            Get
                Return RetryCount
            End Get
            Set(value As Integer)
                RetryCount = value
            End Set
        End Property
        Public Property 햻혊 As Boolean
            Get
                Return DeleteAfterTransfer
            End Get
            Set(value As Boolean)
                DeleteAfterTransfer = value
            End Set
        End Property
        Public Property 햻혢 As Boolean
            Get
                Return IsBulkTransfer
            End Get
            Set(value As Boolean)
                IsBulkTransfer = value
            End Set
        End Property
        Public Property 햻헰 As String
            Get
                Return HeaderRegistrant
            End Get
            Set(value As String)
                HeaderRegistrant = value
            End Set
        End Property

        Public Function 헽() As Boolean
            Return InitSend()
        End Function
    End Class

    ''' <summary>The e-mail check under its hidden name (PriteTo.EmailValidator).</summary>
    Public Class 헗
        Inherits EmailValidator
        Public Function 헢(address As String) As Boolean
            Return IsValidEmail(address)
        End Function
    End Class

    ''' <summary>The devices as the rule screen sees them (PriteTo.DeviceManager.Devices).</summary>
    Public Module 단말상태모듈
        Public ReadOnly Property 단말상태 As Dictionary(Of String, Dictionary(Of String, String))
            Get
                Return DeviceManager.Devices
            End Get
        End Property
    End Module
End Namespace
