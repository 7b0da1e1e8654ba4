Imports System.IO
Imports PELDEVO_DOCTOR

' Shared by the clinic screens' job tests: a fresh database with the globals the program's start sets
' (splash: ServerName, DataLocation; front: UserName; MDIMain: ChkPerm), the main window the screens
' open in, what the print spool received, and the entries several tests start from.
Friend Module Clinic
    Friend Const Db As String = "DOCTORSTORAGE"
    Friend ReadOnly Pid As String = Year(Now) & "000001"

    Friend Sub Start()
        Dim dir = TestDb.Fresh(GetType(Checkup), Db)
        ServerName = "LocalHost"
        UserName = "Admin"
        ChkPerm = 1
        DataLocation = dir
        Directory.CreateDirectory(Path.Combine(dir, "Images"))
        Directory.CreateDirectory(Path.Combine(dir, "Reports"))
        PELDEVO_DOCTOR.My.MyProject.Forms.MDIMain.Show()
    End Sub

    ''' <summary>Shows a screen inside MDIMain. Its Load sets MdiParent again; given before Show, Mono
    ''' does not leave the closed screen behind as a window that still receives messages.</summary>
    Friend Function Open(Of T As Form)(screen As T) As T
        screen.MdiParent = PELDEVO_DOCTOR.My.MyProject.Forms.MDIMain
        screen.Show()
        Return screen
    End Function

    ''' <summary>Runs a step and answers the Open File dialog it shows with the file given, as the user types
    ''' the name and presses Open.</summary>
    Friend Sub PickFile(file As String, stepToRun As Action)
        Dim watcher As New Timer With {.Interval = 50}
        AddHandler watcher.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If box.GetType().Name = "DialogForm" Then
                        Dim all = Controls(box).ToList()
                        Dim label = all.First(Function(c) c.Text = "File name:")
                        all.OfType(Of ComboBox).OrderBy(Function(c) Math.Abs(c.Top - label.Top)).First().Text = file
                        all.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                    End If
                Next
            End Sub
        watcher.Start()
        Try
            stepToRun()
        Finally
            watcher.Dispose()
        End Try
    End Sub

    Private Function Controls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(Controls(c)))
    End Function

    ''' <summary>Runs a step and returns what it sent to the printer (the print spool folder).</summary>
    Friend Function Printed(stepToRun As Action) As String
        Dim spool = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Printed")
        Directory.CreateDirectory(spool)
        Dim before = Directory.GetFiles(spool)
        stepToRun()
        Return String.Join(vbLf, Directory.GetFiles(spool).Except(before).Select(Function(f) File.ReadAllText(f)))
    End Function

    ''' <summary>A patient with today's appointment, one medicine in stock and one fee.</summary>
    Friend Sub PatientWithAppointment()
        TestDb.Execute(Db, "INSERT INTO PATIENT VALUES('" & Pid & "','Asha Rao','Female','9845000001','MG Road','General','-','','1990-01-01 00:00:00')")
        TestDb.Execute(Db, "INSERT INTO APPOINTMENT VALUES('" & Today.ToString("yyyy-MM-dd") & " 00:00:00','" & Today.ToString("yyyy-MM-dd") & " 10:00:00','" & Pid & "','Fever','Pending',1,15)")
        TestDb.Execute(Db, "INSERT INTO MEDICINE VALUES('Tablet','Paracetamol','Crocin','1-0-1','AF','5',2.5,NULL,0,100)")
        TestDb.Execute(Db, "INSERT INTO FEES VALUES('Consultation',300)")
    End Sub

    ''' <summary>The Checkup screen opened from the appointment, as Main's Checkup column opens it.</summary>
    Friend Function CheckupFromAppointment() As Checkup
        ChkRep = "" : ChkFrm = "" : PatID = Pid : AppUPID = 1 : AppUPDate = Today.ToString("dd MMMM yyyy") : ChkNo = 0
        Return Open(New Checkup)
    End Function

    ''' <summary>A checkup entered and saved through the Checkup screen: complaint, observation, diagnosis,
    ''' investigation, treatment plan, the medicine (1-0-1 after food for 5 days: 10 tablets for 25), an instruction
    ''' and the consultation fee. Returns the screen.</summary>
    Friend Function SavedCheckup() As Checkup
        PatientWithAppointment()
        Dim c = CheckupFromAppointment()
        With c
            .tbCheckup.SelectTab(.TabComplaint) : .cmbComplaint.Text = "Fever" : .cmdComplaintAdd.PerformClick()
            .tbCheckup.SelectTab(.TabObs) : .cmbObsReg.Text = "Temperature" : .cmbObsValue.Text = "101 F" : .cmdObsAdd.PerformClick()
            .tbCheckup.SelectTab(.TabDia) : .cmbDiaReg.Text = "Throat" : .cmbDiaValue.Text = "Infection" : .cmdDiaAdd.PerformClick()
            .tbCheckup.SelectTab(.TabInvest) : .cmbInvest.Text = "CBC" : .txtInvestNote.Text = "Fasting" : .cmdInvestAdd.PerformClick()
            .tbCheckup.SelectTab(.TabTrt) : .cmbTrtPlan.Text = "Rest" : .cmdTrtPlanAdd.PerformClick()
            .tbCheckup.SelectTab(.TabPresc) : .cmbMed.Text = "Crocin" : .cmdMedAdd.PerformClick()
            .tbCheckup.SelectTab(.TabOther) : .cmbInstruct.Text = "Drink water" : .cmdInstructAdd.PerformClick()
            .tbCheckup.SelectTab(.TabFees) : .cmbFeesParticulars.Text = "Consultation" : .cmdFeesAdd.PerformClick()
        End With
        Dialogs.Answer(DialogResult.Yes, Sub() c.cmdSave.PerformClick())
        Return c
    End Function
End Module

''' <summary>Base of the clinic screens' test classes: each test starts signed in on a fresh database and
''' ends signed off, so the next test (and the sign-in tests) find no session open.</summary>
Public MustInherit Class ClinicTest
    Implements IDisposable

    Protected Sub New()
        Clinic.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Session.SignOff()
    End Sub
End Class
