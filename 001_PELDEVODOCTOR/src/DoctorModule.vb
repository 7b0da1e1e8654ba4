''' <summary>
''' DOCTOR's own globals. The ones shared with PROFIT (ServerName, UserName, PDKey, SMSPerm, SignOut,
''' AllowSMS, DBName, SpellNumber) come from PROFIT's SettingsDB.vb, linked into this build.
''' </summary>
Module DoctorModule
    Public DataLocation, PatientStatus, ChkFrm, ChkRep, PatID, AppUPDate, PicForm, MedChk, SenderID, UserRegNo, subPurchaseNumber As String
    Public AppUPID, ChkNo, ChkPerm, PicClick, primID As Integer
    Public SMSCount As Long

    ''' <summary>
    ''' Age in whole years today: the birthdays that have passed. A DOB of 31 December 2000 gives 0
    ''' on 1 January 2001.
    ''' </summary>
    Public Function AgeInYears(ByVal DOB As Date) As Integer
        AgeInYears = Today.Year - DOB.Year
        If DOB.Date.AddYears(AgeInYears) > Today Then AgeInYears -= 1
    End Function
End Module
