Imports Melralin.Solutions.swWindowControls

Namespace Global.Melralin.Solutions.swfrmStandardSave

    ''' <summary>
    ''' A standard form with a Save button above Close. Save stores the bound row
    ''' (ValidateForm, SaveBegin, GetNewKey for a new row, insert or update, SaveComplete) and
    ''' closes the form when it succeeds.
    ''' </summary>
    Public Class swfrmStandardSave
        Inherits Global.Melralin.Solutions.swfrmStandard.swfrmStandard

        Public WithEvents swButtonSave As swButtonGeneric

        Public Sub New()
            swButtonSave = New swButtonGeneric
            swButtonSave.Location = New Point(8, 8)
            swButtonSave.Name = "swButtonSave"
            swButtonSave.Size = New Size(64, 64)
            swButtonSave.Text = "Save"
            swButtonClose.Location = New Point(8, 88)
            swButtonClose.TabIndex = 1
            pnlStandard.Controls.Add(swButtonSave)
        End Sub

        Public Overridable Function ValidateForm() As Boolean
            Return True
        End Function

        Public Overridable Function SaveBegin() As Boolean
            Return True
        End Function

        ' Puts the new row's key into the bound row (only for a row that is not stored yet).
        Public Overridable Function GetNewKey() As Boolean
            Return True
        End Function

        Public Overridable Function SaveComplete() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Stores the form's data. With bManualSave only SaveComplete runs (the form stores its
        ''' data there). A hook that returns False stops the save.
        ''' </summary>
        Public Function Save() As Boolean
            If bManualSave Then Return SaveComplete()
            If Not ValidateForm() OrElse Not SaveBegin() Then Return False
            ReadControls()
            If bNewRow AndAlso Not GetNewKey() Then Return False
            WriteRow()
            Return SaveComplete()
        End Function

        Private Sub swButtonSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles swButtonSave.Click
            If Save() Then Close()
        End Sub

    End Class

End Namespace
