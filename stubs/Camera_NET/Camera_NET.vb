' Stand-in for Camera_NET (a DirectShow webcam library). The devices are the names listed,
' comma-separated, in the appSettings key "CameraDevices" (none listed: no devices). A device
' offers a fixed set of resolutions and shows a blank frame at the chosen one.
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
                If name.Trim() <> "" Then Devices.Add(New DsDevice With {.Name = name.Trim(), .Mon = New DeviceMoniker})
            Next
        End Sub
    End Class

    Public Class Camera
        ' The resolutions of the device; the first is its default.
        Public Shared Function GetResolutionList(ByVal moniker As IMoniker) As ResolutionList
            If TypeOf moniker IsNot DeviceMoniker Then Return Nothing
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

        ' Opens the device at the resolution (Nothing: the device's default).
        Public Sub SetCamera(ByVal moniker As IMoniker, ByVal resolution As Resolution)
            Dim modes As ResolutionList = Camera.GetResolutionList(moniker)
            If modes Is Nothing Then Throw New ArgumentException("No such video device.")
            If resolution Is Nothing Then resolution = modes(0)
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

    ' The moniker of a listed device: it only marks the device as one of the list.
    Friend Class DeviceMoniker
        Implements IMoniker

        Public Sub GetDisplayName(ByVal pbc As IBindCtx, ByVal pmkToLeft As IMoniker, ByRef ppszDisplayName As String) Implements IMoniker.GetDisplayName
            Throw New NotImplementedException()
        End Sub

        Public Sub BindToObject(ByVal pbc As IBindCtx, ByVal pmkToLeft As IMoniker, ByRef riidResult As Guid, ByRef ppvResult As Object) Implements IMoniker.BindToObject
            Throw New NotImplementedException()
        End Sub

        Public Sub BindToStorage(ByVal pbc As IBindCtx, ByVal pmkToLeft As IMoniker, ByRef riid As Guid, ByRef ppvObj As Object) Implements IMoniker.BindToStorage
            Throw New NotImplementedException()
        End Sub

        Public Sub Reduce(ByVal pbc As IBindCtx, ByVal dwReduceHowFar As Integer, ByRef ppmkToLeft As IMoniker, ByRef ppmkReduced As IMoniker) Implements IMoniker.Reduce
            Throw New NotImplementedException()
        End Sub

        Public Sub ComposeWith(ByVal pmkRight As IMoniker, ByVal fOnlyIfNotGeneric As Boolean, ByRef ppmkComposite As IMoniker) Implements IMoniker.ComposeWith
            Throw New NotImplementedException()
        End Sub

        Public Sub [Enum](ByVal fForward As Boolean, ByRef ppenumMoniker As IEnumMoniker) Implements IMoniker.Enum
            Throw New NotImplementedException()
        End Sub

        Public Function IsEqual(ByVal pmkOtherMoniker As IMoniker) As Integer Implements IMoniker.IsEqual
            Throw New NotImplementedException()
        End Function

        Public Sub Hash(ByRef pdwHash As Integer) Implements IMoniker.Hash
            Throw New NotImplementedException()
        End Sub

        Public Function IsRunning(ByVal pbc As IBindCtx, ByVal pmkToLeft As IMoniker, ByVal pmkNewlyRunning As IMoniker) As Integer Implements IMoniker.IsRunning
            Throw New NotImplementedException()
        End Function

        Public Sub GetTimeOfLastChange(ByVal pbc As IBindCtx, ByVal pmkToLeft As IMoniker, ByRef pFileTime As FILETIME) Implements IMoniker.GetTimeOfLastChange
            Throw New NotImplementedException()
        End Sub

        Public Sub Inverse(ByRef ppmk As IMoniker) Implements IMoniker.Inverse
            Throw New NotImplementedException()
        End Sub

        Public Sub CommonPrefixWith(ByVal pmkOther As IMoniker, ByRef ppmkPrefix As IMoniker) Implements IMoniker.CommonPrefixWith
            Throw New NotImplementedException()
        End Sub

        Public Sub RelativePathTo(ByVal pmkOther As IMoniker, ByRef ppmkRelPath As IMoniker) Implements IMoniker.RelativePathTo
            Throw New NotImplementedException()
        End Sub

        Public Sub ParseDisplayName(ByVal pbc As IBindCtx, ByVal pmkToLeft As IMoniker, ByVal pszDisplayName As String, ByRef pchEaten As Integer, ByRef ppmkOut As IMoniker) Implements IMoniker.ParseDisplayName
            Throw New NotImplementedException()
        End Sub

        Public Function IsSystemMoniker(ByRef pdwMksys As Integer) As Integer Implements IMoniker.IsSystemMoniker
            Throw New NotImplementedException()
        End Function

        Public Sub GetClassID(ByRef pClassID As Guid) Implements IMoniker.GetClassID
            Throw New NotImplementedException()
        End Sub

        Public Function IsDirty() As Integer Implements IMoniker.IsDirty
            Throw New NotImplementedException()
        End Function

        Public Sub Load(ByVal pStm As IStream) Implements IMoniker.Load
            Throw New NotImplementedException()
        End Sub

        Public Sub Save(ByVal pStm As IStream, ByVal fClearDirty As Boolean) Implements IMoniker.Save
            Throw New NotImplementedException()
        End Sub

        Public Sub GetSizeMax(ByRef pcbSize As Long) Implements IMoniker.GetSizeMax
            Throw New NotImplementedException()
        End Sub
    End Class

End Namespace
