Imports DBManager

Public Class PhonebookTests
    Public Sub New()
        UseTestDataFolder()
    End Sub

    <Fact>
    Public Sub RuleIsCreatedEditedAndDeleted()
        ' The screen's own time and date boxes pass the checks.
        Using form As New 헢.RuleEditForm
            form.Show()
            form.txtName.Text = "defaults only"
            Assert.Empty(AnswerMessages(Sub() form.btnSave.PerformClick()))
        End Using
        Using form As New 헢.RuleEditForm
            form.Show()
            form.txtName.Text = "night reply"
            form.cmbPriority.Text = "5"
            form.chkConditionSender.Checked = True
            form.txtConditionSender.Text = "600100"
            form.chkActionResponse.Checked = True
            form.txtResponseContent.Text = "We are closed"
            form.dtaConditionTimeFrom.Value = #2026-01-01 22:00#
            form.dtaConditionTimeTo.Value = #2026-01-01 06:00#
            Assert.Equal({"시간오류를 확인하시기 바랍니다"}, AnswerMessages(Sub() form.btnSave.PerformClick()))
            form.dtaConditionTimeTo.Value = #2026-01-01 23:00#
            form.dtaConditionDateTo.Value = form.dtaCondidionDateFrom.Value.AddDays(-1)
            Assert.Equal({"날자오류를 확인하시기 바랍니다"}, AnswerMessages(Sub() form.btnSave.PerformClick()))
            form.dtaConditionDateTo.Value = form.dtaCondidionDateFrom.Value
            form.cmbPriority.Text = "high"
            Assert.Equal({"우선순위를 확인하시기 바랍니다"}, AnswerMessages(Sub() form.btnSave.PerformClick()))
            form.cmbPriority.Text = "5"
            form.btnSave.PerformClick()
        End Using
        Using main As New 헢.GridForm
            main.Show()
            Assert.Contains(main.gridRules.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(1).Value) = "defaults only")
            Dim row = main.gridRules.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(1).Value) = "night reply")
            Assert.Equal("Sender", row.Cells(4).Value)
            Assert.Equal("We are closed", row.Cells(5).Value)
            main.gridRules.CurrentCell = row.Cells(1)
            Dim shown As String = Nothing
            InspectDialog(Of 헢.RuleEditForm)(Sub() Click(main, "btnRuleProperties"),
                                              Sub(form)
                                                  shown = form.txtResponseContent.Text
                                                  form.txtResponseContent.Text = "Open at 8"
                                                  form.btnSave.PerformClick()
                                              End Sub)
            Assert.Equal("We are closed", shown)
            row = main.gridRules.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(1).Value) = "night reply")
            Assert.Equal("Open at 8", row.Cells(5).Value)
            main.gridRules.CurrentCell = row.Cells(1)
            Click(main, "btnDeleteRule")
            Assert.DoesNotContain(main.gridRules.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(1).Value) = "night reply")
        End Using
    End Sub

    <Fact>
    Public Sub ContactIsAddedShownAndSentTo()
        Using add As New 헢.AddEditContact With {.Number = "600100990"}
            add.Show()
            add.txtName.Text = "Anna"
            add.btnAdd.PerformClick()
            Assert.Equal(DialogResult.OK, add.DialogResult)
        End Using
        Using main As New 헢.GridForm
            main.Show()
            Assert.Contains(main.dgvPhonebookEntries.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(1).Value) = "Anna" AndAlso CStr(r.Cells(2).Value) = "600100990")
            Dim recipients As List(Of String) = Nothing
            InspectDialog(Of 헢.Dialog_SendMessage)(Sub() Click(main, "btnPhonegroupSend"),
                                                    Sub(dialog) recipients = dialog.gridMessages.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToList())
            Assert.Contains("600100990", recipients)
        End Using
    End Sub

    <Fact>
    Public Sub UserIsRegisteredEditedAndABadAddressRefused()
        Using form As New 헢.사용자직접등록_대화상자 With {.Category = 1}
            form.Show()
            form.txtName.Text = "Kim"
            form.txtNumber.Text = "600100991"
            form.txtComment.Text = "not-an-address"
            Assert.Equal({"유효하지 않은 이메일 주소입니다."}, AnswerMessages(Sub() form.btnSave.PerformClick()))
            form.txtComment.Text = "kim@example.com"
            form.txtField1.Text = "manager"
            form.btnSave.PerformClick()
            Assert.Equal(DialogResult.OK, form.DialogResult)
        End Using
        Dim sid = CInt(헢.사용자.목록(1).Rows.Cast(Of DataRow).Single(Function(r) CStr(r(1)) = "Kim")(0))
        Using form As New 헢.사용자직접등록_대화상자 With {.Sid = sid, .Category = 1}
            form.Show()
            Assert.Equal("manager", form.txtField1.Text)
            form.txtField2.Text = "sales"
            form.btnSave.PerformClick()
        End Using
        Dim user As New 헢.사용자
        user.가져오기(sid)
        Assert.Equal("sales", user.부서)
        Assert.Equal("kim@example.com", user.이메일주소)
    End Sub

    <Fact>
    Public Sub RuleEngineEndsAtItsHiddenConnection()
        ' The rule engine's store is reached through a connection text built from hidden strings.
        Assert.ThrowsAny(Of ArgumentException)(Sub() 헢.EventRule.List())
    End Sub

    <Fact>
    Public Sub MailServerRegistryKeepsGroupsAndServers()
        Assert.True(ACTIVE.GroupExists(App.ResourceStrings.DefaultGroupName))
        Assert.True(ACTIVE.AddGroup("office"))
        Assert.False(ACTIVE.AddGroup("office"))
        Assert.True(ACTIVE.RenameGroup("office", "head office"))
        Assert.False(ACTIVE.RenameGroup("office", "other"))
        Dim server As New ACTIVE With {.GroupName = "head office", .Host = " smtp.example.com ", .Port = 25, .UserName = "u", .Password = "p", .Security = "none", .Note = "main"}
        Assert.True(server.Insert())
        Assert.False(New ACTIVE With {.GroupName = "head office", .Host = "smtp.example.com", .Port = 25}.Insert())
        Dim id = CInt(ACTIVE.SearchServers("example").Rows(0)(App.ResourceStrings.CaptionId))
        server.Port = 587
        Assert.True(server.Update(id))
        Dim loaded As New ACTIVE
        loaded.Load(id)
        Assert.Equal(587, loaded.Port)
        Assert.Equal("smtp.example.com", loaded.Host)
        Assert.Equal("head office", loaded.GroupName)
        Assert.Equal(1, ACTIVE.GetServersByGroup("head office").Rows.Count)
        Assert.Equal("head office (smtp.example.com)", ACTIVE.GetServerLabel("smtp.example.com"))
        Assert.True(ACTIVE.DeleteGroup("head office"))
        Assert.False(ACTIVE.GroupExists("head office"))
        Assert.Equal(0, ACTIVE.SearchServers("example").Rows.Count)
    End Sub

    Private Shared Function Shown(main As 헢.GridForm) As List(Of String)
        Return main.dgvPhonebookEntries.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Skip(1).Select(Function(c) CStr(c.Value)))).ToList()
    End Function

    Private Shared Sub SelectGroup(main As 헢.GridForm, name As String)
        main.TabControl.SelectedTab = main.tabPhonebook
        main.lvPhonebookGroups.SelectedNode = main.lvPhonebookGroups.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = name)
    End Sub

    Private Shared Sub SelectContact(main As 헢.GridForm, number As String)
        main.dgvPhonebookEntries.ClearSelection()
        main.dgvPhonebookEntries.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(2).Value) = number).Selected = True
    End Sub

    <Fact>
    Public Sub GroupAndContactButtonsWithSearch()
        Using main As New 헢.GridForm
            main.Show()
            AnswerMessages(Sub() Click(main, "btnPhonegroupNew"), input:="friends")
            AnswerMessages(Sub() Click(main, "btnPhonegroupNew"), input:="friends")
            AnswerMessages(Sub() Click(main, "btnPhonegroupNew"), input:=" ")
            Assert.Equal(1, main.lvPhonebookGroups.Nodes.Cast(Of TreeNode).Count(Function(n) n.Text = "friends"))
            Assert.DoesNotContain(main.lvPhonebookGroups.Nodes.Cast(Of TreeNode), Function(n) n.Text.Trim() = "")
            SelectGroup(main, "friends")
            For Each contact In {"Ola|600100970|ola@example.com", "Piotr|600100971|piotr@example.com"}
                InspectDialog(Of 헢.사용자직접등록_대화상자)(Sub() Click(main, "btnPhonebookNewContact"),
                                                          Sub(form)
                                                              form.txtName.Text = contact.Split("|"c)(0)
                                                              form.txtNumber.Text = contact.Split("|"c)(1)
                                                              form.txtComment.Text = contact.Split("|"c)(2)
                                                              form.btnSave.PerformClick()
                                                          End Sub)
            Next
            Assert.Equal({"Ola|600100970|ola@example.com|||", "Piotr|600100971|piotr@example.com|||"}, Shown(main))
            ' The filters offer the phonebook's numbers, and the pickers take the selected contact's.
            Assert.Contains("600100971", main.cmbSender.Items.Cast(Of String))
            SelectContact(main, "600100971")
            Click(main, "btnSenderPhonebook")
            Click(main, "btnRecipientPhonebook")
            Assert.Equal("600100971", main.cmbSender.Text)
            Assert.Equal("600100971", main.cmbRecipient.Text)

            SelectGroup(main, "General")
            AnswerMessages(Sub() Click(main, "btnPhonebookSearch"), input:="Ola")
            Assert.Equal({"Ola|600100970|ola@example.com|||"}, Shown(main))
            AnswerMessages(Sub() Click(main, "btnPhonebookSearch"), input:="0100971")
            Assert.Equal({"Piotr|600100971|piotr@example.com|||"}, Shown(main))

            SelectGroup(main, "friends")
            SelectContact(main, "600100970")
            Click(main, "btnPhonebookRemoveContact")
            Assert.Equal({"Piotr|600100971|piotr@example.com|||"}, Shown(main))
            Assert.DoesNotContain("600100970", main.cmbRecipient.Items.Cast(Of String))

            SelectGroup(main, "General")
            Click(main, "btnPhonegroupRemove")
            Assert.Contains(main.lvPhonebookGroups.Nodes.Cast(Of TreeNode), Function(n) n.Text = "General")
            SelectGroup(main, "friends")
            Click(main, "btnPhonegroupRemove")
            Assert.DoesNotContain(main.lvPhonebookGroups.Nodes.Cast(Of TreeNode), Function(n) n.Text = "friends")
            Assert.DoesNotContain(헢.사용자.목록(-1).Rows.Cast(Of DataRow), Function(r) CStr(r(2)) = "600100971")
        End Using
    End Sub

    <Fact>
    Public Sub ContactsAndMessagesGoToFilesAndContactsComeBack()
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Using main As New 헢.GridForm
            main.Show()
            AnswerMessages(Sub() Click(main, "btnPhonegroupNew"), input:="file group")
            SelectGroup(main, "file group")
            For Each contact In {New 헢.사용자 With {.사용자이름 = "Kowalski, ""Jan""", .연락처 = "600100980", .이메일주소 = "jan@example.com", .직급 = "a", .부서 = "b", .비고 = "c"},
                                 New 헢.사용자 With {.사용자이름 = "김철수", .연락처 = "600100981"}}
                contact.분류 = CInt(main.lvPhonebookGroups.SelectedNode.Tag)
                contact.추가()
            Next
            SelectGroup(main, "General")
            SelectGroup(main, "file group")
            Dim saved = Shown(main)
            Dim file = IO.Path.Combine(folder, "contacts.csv")
            AnswerMessages(Sub() Click(main, "btnPhonebookSaveFile"), fileName:=file)
            Assert.True(IO.File.Exists(file))
            main.dgvPhonebookEntries.SelectAll()
            Click(main, "btnPhonebookRemoveContact")
            Assert.Empty(Shown(main))
            AnswerMessages(Sub() Click(main, "btnPhonebookLoadFile"), fileName:=file)
            Assert.Equal(saved, Shown(main))
            Assert.Equal({"Kowalski, ""Jan""|600100980|jan@example.com|a|b|c", "김철수|600100981||||"}, saved)

            main.gridSMS.DataSource = Nothing
            main.gridSMS.Rows.Add("out", "7", "SMS", "2026-12-01 10:00", "gsm", "600100900", "600100901", "hello, ""you""", "1", "sent")
            Dim export = IO.Path.Combine(folder, "messages.csv")
            AnswerMessages(Sub() Click(main, "btnExport"), fileName:=export)
            Assert.Equal({"""Direction"",""Id"",""Type"",""Date"",""Device"",""Sender"",""Recipient"",""Content"",""Status code"",""Status""",
                          """out"",""7"",""SMS"",""2026-12-01 10:00"",""gsm"",""600100900"",""600100901"",""hello, """"you"""""",""1"",""sent"""}, IO.File.ReadAllLines(export))
        End Using
    End Sub
End Class
