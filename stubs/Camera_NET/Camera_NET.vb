' Stand-in for Camera_NET (a DirectShow webcam library). The devices are the names listed,
' comma-separated, in the appSettings key "CameraDevices" (none listed: no devices). A device
' has no COM moniker here (Mon stays Nothing); each offers the same fixed set of resolutions and
' shows a blank frame at the chosen one.
Imports System.Runtime.InteropServices.ComTypes

Namespace Camera_NET

    Public Class Resolution
        Public Property Width As Integer
        Public Property Height As Integer

        Public Sub New(ByVal width As Integer, ByVal height As Integer)
            Me.Width = width
            Me.Height = height
        End Sub

        Public Overrides Function ToString() As String
            Return Width & "x" & Height
        End Function
    End Class

    Public Class ResolutionList
        Inherits List(Of Resolution)
    End Class

    Public Class DsDevice
        Public Property Name As String
        Public Property Mon As IMoniker
    End Class

    Public Class CameraChoice
        Public ReadOnly Property Devices As New List(Of DsDevice)

        Public Sub UpdateDeviceList()
            Devices.Clear()
            For Each name As String In If(StubConfig.AppSetting("CameraDevices"), "").Split(","c)
                If name.Trim() <> "" Then Devices.Add(New DsDevice With {.Name = name.Trim()})
            Next
        End Sub
    End Class

    Public Class Camera
        ' The resolutions of the device; the first is its default.
        Public Shared Function GetResolutionList(ByVal moniker As IMoniker) As ResolutionList
            Return New ResolutionList From {New Resolution(640, 480), New Resolution(800, 600), New Resolution(1280, 720)}
        End Function
    End Class

    Public Class CameraControl
        Inherits UserControl

        Private _frame As Bitmap
        Private _zoom As Rectangle

        Public Sub New()
            DoubleBuffered = True
        End Sub

        Public Property DirectShowLogFilepath As String
        Public Property MixerEnabled As Boolean
        Public ReadOnly Property Moniker As IMoniker
        Public ReadOnly Property Resolution As Resolution

        ' True while a device is open.
        Public ReadOnly Property CameraCreated As Boolean
            Get
                Return _frame IsNot Nothing
            End Get
        End Property

        ' Opens the device at the resolution (Nothing: the device's default).
        Public Sub SetCamera(ByVal moniker As IMoniker, ByVal resolution As Resolution)
            If resolution Is Nothing Then resolution = Camera.GetResolutionList(moniker)(0)
            CloseCamera()
            _Moniker = moniker
            _Resolution = resolution
            _frame = New Bitmap(resolution.Width, resolution.Height)
            Using g As Graphics = Graphics.FromImage(_frame)
                g.Clear(Color.Black)
            End Using
            _zoom = New Rectangle(0, 0, resolution.Width, resolution.Height)
            If Not Created Then CreateControl()
            Invalidate()
        End Sub

        Public Sub CloseCamera()
            If _frame IsNot Nothing Then _frame.Dispose()
            _frame = Nothing
            _Moniker = Nothing
            _Resolution = Nothing
            Invalidate()
        End Sub

        ' Shows only this part of the frame, stretched over the control.
        Public Sub ZoomToRect(ByVal rect As Rectangle)
            _zoom = rect
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _frame IsNot Nothing Then e.Graphics.DrawImage(_frame, ClientRectangle, _zoom, GraphicsUnit.Pixel)
        End Sub
    End Class

End Namespace
