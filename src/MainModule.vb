''' <summary>
''' Start of the program and the globals that the screen reads unqualified. There is no login
''' screen: the user, company, year tag and branch come from App.config.
''' </summary>
Module MainModule
    Public sYearTag As String = ""
    Public sUserId As String = ""
    Public sErrMsg As String = ""
    Public sCompName As String = ""
    Public sBranCode As String = ""

    Public Sub Main()
        LoadSettings()
        Application.EnableVisualStyles()
        Application.Run(New POUpdtVPAY)
    End Sub

    Public Sub LoadSettings()
        With ConfigurationManager.AppSettings
            dsnCompType = .Item("dsnCompType")
            dsnCompStr = .Item("dsnCompStr")
            sUserId = .Item("UserId")
            sCompName = .Item("CompName")
            sYearTag = .Item("YearTag")
            sBranCode = .Item("BranCode")
        End With
    End Sub

    ''' <summary>
    ''' a / b, or 0 where b is 0, so a zero rate or base never raises an error.
    ''' </summary>
    Public Function Calc_Divide(ByVal a As Double, ByVal b As Double) As Double
        If b = 0 Then Return 0
        Return a / b
    End Function

    ''' <summary>
    ''' Deletes the voucher's rows from the ledger link table.
    ''' </summary>
    Public Sub RemoveGLLink(ByVal brancode As String, ByVal vochtype As String, ByVal vochno As String)
        sErrMsg = exec_sql(dsnCompType, dsnCompStr, "delete from gltranlink where brancode=@p0 and vochtype=@p1 and vochno=@p2", Val(brancode), vochtype, vochno)
    End Sub
End Module
