''' <summary>
''' DOCTOR's own globals. The ones shared with PROFIT (ServerName, UserName, PDKey, SMSPerm, SignOut,
''' AllowSMS, DBName, SpellNumber) come from PROFIT's SettingsDB.vb, linked into this build.
''' </summary>
Module DoctorModule
    Public DataLocation, PatientStatus, ChkFrm, ChkRep, PatID, AppUPDate, PicForm, MedChk, SenderID, UserRegNo, subPurchaseNumber As String
    Public AppUPID, ChkNo, ChkPerm, PicClick, primID As Integer
    Public SMSCount As Long
End Module
