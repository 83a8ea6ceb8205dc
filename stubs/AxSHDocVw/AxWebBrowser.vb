' Stand-in for AxSHDocVw.AxWebBrowser (the ActiveX web browser): no page is rendered; Navigate
' shows the address.
Imports System.ComponentModel

Namespace AxSHDocVw

    Public Class AxWebBrowser
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _address As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .UseMnemonic = False}

        Public Sub New()
            BackColor = SystemColors.Window
            Controls.Add(_address)
        End Sub

        ' The designer's saved control state; kept, not used.
        Public Property OcxState As AxHost.State

        Public Sub Navigate(ByVal url As String)
            _address.Text = url
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
