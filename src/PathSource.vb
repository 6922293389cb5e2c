''' <summary>
''' The running program's computer and main window.
''' </summary>
Friend Module PathSource

    Friend ReadOnly Property Value As Devices.Computer
        Get
            Return My.Computer
        End Get
    End Property

    Friend ReadOnly Property MainView As MainForm
        Get
            Return My.Forms.MainForm
        End Get
    End Property

End Module
