''' <summary>
''' The program's forms by another name: AppHost.MainForms.MainForm is the same default instance
''' as MainForm (My.Forms.MainForm).
''' </summary>
Friend Module AppHost

    Friend ReadOnly Property MainForms As My.MyProject.MyForms
        Get
            Return My.Forms
        End Get
    End Property

End Module
