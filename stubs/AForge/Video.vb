' Stand-in for the AForge.NET video library (AForge.Video, AForge.Video.DirectShow), which is not
' available here. Written from DOCTOR's calls only (CamCopyPatient, Checkup). A device: this plain
' stand-in has no camera attached, so the list of video input devices is empty and a capture device
' never runs or delivers a frame; the photo jobs go through their "browse for a picture" path.
Namespace Global.AForge.Video

    Public Class NewFrameEventArgs
        Inherits EventArgs

        Public Sub New(ByVal frame As Bitmap)
            Me.Frame = frame
        End Sub

        Public ReadOnly Property Frame As Bitmap
    End Class

    Public Delegate Sub NewFrameEventHandler(ByVal sender As Object, ByVal eventArgs As NewFrameEventArgs)

End Namespace

Namespace Global.AForge.Video.DirectShow

    Public Enum FilterCategory
        VideoInputDevice
    End Enum

    ''' <summary>A device found in a category: its display name and the moniker that opens it.</summary>
    Public Class FilterInfo
        Public Sub New(ByVal name As String, ByVal monikerString As String)
            Me.Name = name
            Me.MonikerString = monikerString
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property MonikerString As String
    End Class

    ''' <summary>The devices of a category. No camera is attached here, so the list is empty.</summary>
    Public Class FilterInfoCollection
        Inherits ObjectModel.ReadOnlyCollection(Of FilterInfo)

        Public Sub New(ByVal category As FilterCategory)
            MyBase.New(New List(Of FilterInfo))
        End Sub
    End Class

    ''' <summary>A capture device. With no camera attached it never starts and raises no NewFrame.</summary>
    Public Class VideoCaptureDevice
        Private ReadOnly moniker As String

        Public Event NewFrame As NewFrameEventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal deviceMoniker As String)
            moniker = deviceMoniker
        End Sub

        Public ReadOnly Property IsRunning As Boolean
            Get
                Return False
            End Get
        End Property

        Public Sub Start()
        End Sub

        Public Sub SignalToStop()
        End Sub
    End Class

End Namespace
