' Stand-in for AxSHDocVw.AxWebBrowser (the ActiveX web browser): no page is rendered; Navigate
' keeps the address (LocationURL) and shows it.
Imports System.ComponentModel

Namespace AxSHDocVw

    Public Class AxWebBrowser
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _address As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .UseMnemonic = False}
        Private _url As String = ""

        Public Sub New()
            BackColor = SystemColors.Window
            Controls.Add(_address)
        End Sub

        ' The designer's saved control state; kept, not used.
        Public Property OcxState As AxHost.State

        Public ReadOnly Property LocationURL As String
            Get
                Return _url
            End Get
        End Property

        Public Sub Navigate(ByVal url As String)
            _url = url
            _address.Text = url
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
