''' <summary>
''' The connection string from the program's settings, and the SQL text that the forms build
''' before they run it.
''' </summary>
Public Module SQL_Module
    Public ReadOnly Property ConString As String
        Get
            Return My.Settings.ConString
        End Get
    End Property

    Public SQL1 As String = ""
End Module
