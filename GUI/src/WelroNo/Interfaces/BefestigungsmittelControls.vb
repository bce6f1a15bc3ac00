' Two interfaces, each with a name getter; IBefestigungsmittel adds a readable and settable
' istEinSet flag.
Namespace WelroNo.Interfaces
    Public Interface IBefestigungsmittel
        Function getBefestigungsmittelName() As String
        Property istEinSet As Boolean
    End Interface

    Public Interface ITraegerprofil
        Function getTraegerprofillName() As String
    End Interface


End Namespace
