' Stand-in for the camera: this machine has no capture device and no DirectShow.
' It offers one camera whose frames are the image files of the folder that the
' environment variable DALRELIO_CAMERA_FOLDER names, handed out one after another.
Imports System.IO

''' <summary>
''' Frames are the folder's image files sorted by path, cycling after the last; only device 0
''' connects; each GetCurrentFrame raises FrameCaptured at most once, disposing the bitmap after
''' handlers return.
''' </summary>
Public Class DirectShowCameraCapture
    Implements IDisposable

    Public Enum FrameSizes
        s160x120
        s320x240
        s352x288
        s640x360
        s640x480
        s800x600
        s1280x720
    End Enum

    Public Enum FrameRates
        s5
        s10
        s15
        s30
    End Enum

    Public Event FrameCaptured(capImage As Bitmap)

    Private Connected As Boolean
    Private NextFrame As Integer

    Public ReadOnly Property IsConnected As Boolean
        Get
            Return Connected
        End Get
    End Property

    Public Function GetCaptureDevices() As Object()
        Return New Object() {"Stand-in camera (" & Environment.GetEnvironmentVariable("DALRELIO_CAMERA_FOLDER") & ")"}
    End Function

    Public Function ConnectToDevice(deviceIndex As Integer, frameRate As Integer, previewSize As Size,
                                    frameSize As FrameSizes, previewHandle As IntPtr) As Boolean
        Connected = (deviceIndex = 0)
        Return Connected
    End Function

    Public Sub Start()
        NextFrame = 0
    End Sub

    Public Sub ResizeWindow(x As Integer, y As Integer, width As Integer, height As Integer)
        If Not Connected Then Exit Sub
    End Sub

    Public Sub GetCurrentFrame()
        If Not Connected Then Exit Sub
        Dim folder = Environment.GetEnvironmentVariable("DALRELIO_CAMERA_FOLDER")
        If String.IsNullOrEmpty(folder) OrElse Not Directory.Exists(folder) Then Exit Sub
        Dim files = Directory.GetFiles(folder).Where(Function(f) {".png", ".bmp", ".jpg", ".jpeg", ".gif"}.Contains(Path.GetExtension(f).ToLowerInvariant())).OrderBy(Function(f) f).ToArray()
        If files.Length = 0 Then Exit Sub
        Dim file = files(NextFrame Mod files.Length)
        NextFrame += 1
        Using stream As New MemoryStream(System.IO.File.ReadAllBytes(file)), frame As New Bitmap(stream)
            RaiseEvent FrameCaptured(frame)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Connected = False
    End Sub

End Class
