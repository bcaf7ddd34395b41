Namespace My.Resources
    ''' <summary>The project's resources: strings from Resources.resx, pictures as blank placeholders.</summary>
    Friend Module Resources
        Friend ReadOnly Property ResourceManager As New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)

        Friend ReadOnly Property Dialog_SendMessage_SelectDevice As String = ResourceManager.GetString(NameOf(Dialog_SendMessage_SelectDevice))
        Friend ReadOnly Property Dialog_SendMessage_TextLoadFromFile As String = ResourceManager.GetString(NameOf(Dialog_SendMessage_TextLoadFromFile))
        Friend ReadOnly Property Dialog_SendMessage_TextFileLoadingFail As String = ResourceManager.GetString(NameOf(Dialog_SendMessage_TextFileLoadingFail))
        Friend ReadOnly Property Dialog_SendMessage_TextFileLoadingFailDetailed As String = ResourceManager.GetString(NameOf(Dialog_SendMessage_TextFileLoadingFailDetailed))
        Friend ReadOnly Property Dialog_SendMessage_NoItemsWarning As String = ResourceManager.GetString(NameOf(Dialog_SendMessage_NoItemsWarning))
        Friend ReadOnly Property Dialog_SendMessage_NoDevices As String = ResourceManager.GetString(NameOf(Dialog_SendMessage_NoDevices))
        Friend ReadOnly Property Dialog_SendMessage_FailTasksOnError As String = ResourceManager.GetString(NameOf(Dialog_SendMessage_FailTasksOnError))
        Friend ReadOnly Property Dialog_SendMessage_FailTasksOnInvalidDate As String = ResourceManager.GetString(NameOf(Dialog_SendMessage_FailTasksOnInvalidDate))
        Friend ReadOnly Property Dialog_SendMessage_FailTaskOnEmptyText As String = ResourceManager.GetString(NameOf(Dialog_SendMessage_FailTaskOnEmptyText))
        Friend ReadOnly Property Dialog_SendMessage_ErrorWhenSendingCheckingNumbers As String = ResourceManager.GetString(NameOf(Dialog_SendMessage_ErrorWhenSendingCheckingNumbers))
        Friend ReadOnly Property Dialog_SendMessage_SelectedTaskIsRemoved As String = ResourceManager.GetString(NameOf(Dialog_SendMessage_SelectedTaskIsRemoved))
        Friend ReadOnly Property Dialog_SendMessage_ProcessComplete As String = ResourceManager.GetString(NameOf(Dialog_SendMessage_ProcessComplete))
        Friend ReadOnly Property Misc_NoTask As String = ResourceManager.GetString(NameOf(Misc_NoTask))
        Friend ReadOnly Property Misc_TextExcelfiles As String = ResourceManager.GetString(NameOf(Misc_TextExcelfiles))
        Friend ReadOnly Property Misc_FileExtensionCsv As String = ResourceManager.GetString(NameOf(Misc_FileExtensionCsv))
        Friend ReadOnly Property Misc_TextTrue As String = ResourceManager.GetString(NameOf(Misc_TextTrue))
        Friend ReadOnly Property Misc_SpatieUur As String = ResourceManager.GetString(NameOf(Misc_SpatieUur))
        Friend ReadOnly Property Misc_Type As String = ResourceManager.GetString(NameOf(Misc_Type))
        Friend ReadOnly Property Misc_TextYes As String = ResourceManager.GetString(NameOf(Misc_TextYes))
        Friend ReadOnly Property Misc_TextOne As String = ResourceManager.GetString(NameOf(Misc_TextOne))
        Friend ReadOnly Property Model_Task_ParseString As String = ResourceManager.GetString(NameOf(Model_Task_ParseString))
        Friend ReadOnly Property SplashImage As Bitmap
            Get
                Return New Bitmap(440, 297)
            End Get
        End Property
    End Module
End Namespace
