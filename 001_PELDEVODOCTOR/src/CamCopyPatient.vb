' Lets the user take a patient photo, either by grabbing a frame from a chosen video input device
' or by picking an image file. The photo is placed on the picture box of the form named by
' PicForm. Load lists the devices in cmbCams; Start opens the selected device, and each new frame
' is shown in imgPatPic. Taking or browsing a photo sets PicClick to 1, signals the device to stop
' and closes the form.
Imports AForge.Video
Imports AForge.Video.DirectShow

Public Class CamCopyPatient

    Dim CaptureDevice As FilterInfoCollection
    ''' <summary>
    ''' A device with no source is assigned in Load, so FormClosed and the other handlers can call
    ''' IsRunning or SignalToStop before Start has ever run.
    ''' </summary>
    Dim WithEvents FinalFrame As VideoCaptureDevice

    Private Sub CamCopyPatient_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If FinalFrame.IsRunning Then FinalFrame.SignalToStop()
    End Sub


    Private Sub CamCopyPatient_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub


    Private Sub CamCopyPatient_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub


    Private Sub CamCopyPatient_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CaptureDevice = New FilterInfoCollection(FilterCategory.VideoInputDevice)
        Dim Devices As FilterInfo
        For Each Devices In CaptureDevice
            cmbCams.Items.Add(Devices.Name)
        Next
        If cmbCams.Items.Count > 0 Then cmbCams.SelectedIndex = 0
        FinalFrame = New VideoCaptureDevice()
        If cmbCams.Items.Count = 0 Then
            cmdStart.Enabled = False
            cmdCams.Enabled = False
        End If
    End Sub

    Private Sub FinalFrame_NewFrame(sender As Object, EventArgs As NewFrameEventArgs)
        ' The frame arrives on the capture thread, so it is copied before Invoke hands it to the
        ' UI thread.
        Dim frame As Bitmap = CType(EventArgs.Frame.Clone(), Bitmap)
        Me.Invoke(Sub()
                      Dim old As Image = imgPatPic.Image
                      imgPatPic.Image = frame
                      ' The previous frame is disposed only after it has been replaced, so no
                      ' displayed bitmap is freed and frames don't pile up.
                      If old IsNot Nothing Then old.Dispose()
                  End Sub)
    End Sub

    ''' <summary>
    ''' Copying into a new Bitmap lets the Using block release the file, so it is not left locked.
    ''' </summary>
    Private Function LoadUnlocked(fileName As String) As Image
        Using img As Image = Image.FromFile(fileName)
            Return New Bitmap(img)
        End Using
    End Function

    Private Sub cmdCams_Click(sender As Object, e As EventArgs) Handles cmdCams.Click
        PicClick = 1
        If PicForm = "Pat" Then
            PatientDetail.picPat.Image = imgPatPic.Image.Clone
        ElseIf PicForm = "Main" Then
            Main.picPat.Image = imgPatPic.Image.Clone
        End If
        FinalFrame.SignalToStop()
        Me.Close()
    End Sub

    Private Sub cmdStart_Click(sender As Object, e As EventArgs) Handles cmdStart.Click

        If cmdStart.Text = "Start" Then
            cmdStart.Text = "Cancel"
            ' Combo indexes match CaptureDevice order, because Load filled both in the same loop.
            FinalFrame = New VideoCaptureDevice(CaptureDevice(cmbCams.SelectedIndex).MonikerString)
            FinalFrame.Start()
            AddHandler FinalFrame.NewFrame, New NewFrameEventHandler(AddressOf FinalFrame_NewFrame)
        Else
            ' Detaching the handler stops further frames from overwriting the default picture set
            ' below.
            RemoveHandler FinalFrame.NewFrame, AddressOf FinalFrame_NewFrame
            FinalFrame.SignalToStop()
            cmdStart.Text = "Start"
            imgPatPic.Image = My.Resources.DefaultPic
        End If

    End Sub

    Private Sub cmbCams_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCams.SelectedIndexChanged
        If Not cmbCams.Text.Trim = "" Then
            cmdStart.Enabled = True
        End If
    End Sub

    Private Sub cmdBrowe_Click(sender As Object, e As EventArgs) Handles cmdBrowe.Click
        With OpenImg
            .InitialDirectory = DataLocation + "\Reports"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                PicClick = 1
                If PicForm = "Pat" Then
                    PatientDetail.picPat.Image = LoadUnlocked(.FileName)
                ElseIf PicForm = "Main" Then
                    Main.picPat.Image = LoadUnlocked(.FileName)
                End If
                FinalFrame.SignalToStop()
                Me.Close()
            End If
        End With

    End Sub
End Class
