' Opens a webcam chosen by device name in the form's camera control, switches to an 800 by 600
' capture size when the device lists one, crops the preview to a centred region and enables the
' mixer. LoadComplete calls SelectCamera, which passes each matching device to SetCamera, and the
' camera is closed again when the form closes. A message is shown instead when no capture device
' is present.
Imports Camera_NET

Imports Melralin.Solutions.globals
Imports Melralin.Solutions.swfunctions
Imports Melralin.Solutions.swdbhelper


Public Class DemoPictureCapture
    Inherits Melralin.Solutions.swfrmStandard.swfrmStandard

    Dim _bZoomed As Boolean = False
    Dim _fZoomValue As Double = 1
    Dim _CameraChoice As New CameraChoice
    Dim gCameraName As String = "Logitech HD Webcam C270"
    Dim gCameraZoom As Decimal = 0.5D
    Dim gCameraResolutionHeight As Integer = 600
    Dim gCameraResolutionWidth As Integer = 800
    Dim gCameraImageType As Integer = 3
    Dim gCameraRemoveOldImage As String = "Y"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Overrides Function LoadComplete(ByVal bnew As Boolean) As Boolean

        Me.ZTableName = "XXX"
        bManualSave = True


        'Get the camera working
        If Not SelectCamera() Then
            MessageBox.Show("Camera not working.  Please check connections.")
            Return True
        End If

    End Function
    Private Function SelectCamera() As Boolean
        _CameraChoice.UpdateDeviceList()
        If _CameraChoice.Devices.Count = 0 Then
            Return False
        End If

        Dim iDevice As Integer
        ' Every device whose name matches exactly is opened in turn, so with duplicate names the
        ' last match is the one left running.
        Do While iDevice < _CameraChoice.Devices.Count
            If _CameraChoice.Devices(iDevice).Name = gCameraName Then
                SetCamera(_CameraChoice.Devices(iDevice).Mon, Nothing)
            End If
            iDevice += 1
        Loop

        Return True
    End Function

    Private Sub SetCamera(ByVal camera_moniker As System.Runtime.InteropServices.ComTypes.IMoniker, ByVal resolution As Camera_NET.Resolution)

        Try
            ' The camera is opened first with no resolution given, so CameraCreated and the
            ' control's Moniker are set for the checks and the resolution list below.
            cameraControl.SetCamera(camera_moniker, resolution)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error while running camera")
        End Try


        ' A failed open leaves no camera created, so the later steps are skipped.
        If Not cameraControl.CameraCreated Then
            Exit Sub
        End If

        Dim _resolutionList As ResolutionList = Camera.GetResolutionList(cameraControl.Moniker)
        If _resolutionList Is Nothing Then
            Exit Sub
        End If

        Dim iResolution As Integer = 0
        Do While iResolution < _resolutionList.Count
            ' Only an exact height and width match reopens the camera; when none is listed the
            ' size from the first opening stays.
            If (_resolutionList(iResolution).Height = gCameraResolutionHeight) And (_resolutionList(iResolution).Width = gCameraResolutionWidth) Then
                Try
                    cameraControl.SetCamera(camera_moniker, _resolutionList(iResolution))
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error while running camera")
                End Try

            End If
            iResolution += 1

        Loop


        ' Zoom the Image if we need to
        If gCameraZoom > 0 Then
            ' The crop keeps the central part of each side and leaves equal margins: at 800 by 600
            ' with zoom 0.5 the rectangle sits at (200, 150) sized 400 by 300, and at zoom 0.25 it
            ' sits at (100, 75) sized 600 by 450.
            Dim iScaleWidth As Integer = Convert.ToInt32(Math.Round(cameraControl.Resolution.Width * gCameraZoom, 0))
            Dim iScaleHeight As Integer = Convert.ToInt32(Math.Round(cameraControl.Resolution.Height * gCameraZoom, 0))
            Dim iCropWidth As Integer = Convert.ToInt32(cameraControl.Resolution.Width - Math.Round(cameraControl.Resolution.Width * gCameraZoom, 0))
            Dim iCropHeight As Integer = Convert.ToInt32(cameraControl.Resolution.Height - Math.Round(cameraControl.Resolution.Height * gCameraZoom, 0))
            Dim zoomRect As New Rectangle(iScaleWidth \ 2, iScaleHeight \ 2, iCropWidth, iCropHeight)
            cameraControl.ZoomToRect(zoomRect)

        End If

        ' Turn the mixer on
        cameraControl.MixerEnabled = True

    End Sub

    Private Sub DemoPictureCapture_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cameraControl.CloseCamera()
    End Sub
End Class
