Imports Melralin.Solutions.swWindowControls

Namespace Global.Melralin.Solutions.swfrmStandard

    ''' <summary>
    ''' A form with the standard button panel docked at its left side; its Close button closes
    ''' the form.
    ''' </summary>
    Public Class swfrmStandard
        Inherits Global.Melralin.Solutions.swfrmBase.swfrmBase

        Public WithEvents pnlStandard As swPanel
        Public WithEvents swButtonClose As swButtonGeneric
        ' Set by a form that stores its data itself (in SaveComplete).
        Public bManualSave As Boolean

        Public Sub New()
            pnlStandard = New swPanel
            swButtonClose = New swButtonGeneric
            pnlStandard.SuspendLayout()
            SuspendLayout()
            swButtonClose.Location = New Point(8, 8)
            swButtonClose.Name = "swButtonClose"
            swButtonClose.Size = New Size(64, 64)
            swButtonClose.TabIndex = 0
            swButtonClose.Text = "Close"
            pnlStandard.Controls.Add(swButtonClose)
            pnlStandard.Dock = DockStyle.Left
            pnlStandard.Name = "pnlStandard"
            pnlStandard.Size = New Size(80, 300)
            Controls.Add(pnlStandard)
            pnlStandard.ResumeLayout(False)
            ResumeLayout(False)
        End Sub

        Private Sub swButtonClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles swButtonClose.Click
            Close()
        End Sub

    End Class

End Namespace
