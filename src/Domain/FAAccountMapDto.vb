Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>
    ''' One account as the Accounts Setup page edits it.
    ''' </summary>
    Public Class FAAccountMapDto

        Public Property AccountName As String

        ''' <summary>
        ''' The account's NACC_CODE; 0 while no saved account is loaded.
        ''' </summary>
        Public Property AccountCode As Integer

    End Class

End Namespace
