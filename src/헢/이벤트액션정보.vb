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

        ''' <summary>The flag choices: the rule engine's options, as items with a text and a value.</summary>
        Public Shared Function 플래그목록() As List(Of FlagItem)
            Return EventRule.Flags().Select(Function(flag) New FlagItem With {.Text = flag.Value, .Value = flag.Key}).ToList()
        End Function

        Public Class FlagItem
            Public Property Text As String
            Public Property Value As String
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
End Namespace
