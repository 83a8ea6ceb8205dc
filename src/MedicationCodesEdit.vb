''' <summary>
''' Edits one medication code record, keeping and showing a non-zero id from the constructor and
''' leaving it unset for 0. New keys come from swglobals.GetKey for medication_code_id, and a
''' finished save raises Populate so the listing reloads.
''' </summary>
Public Class MedicationCodesEdit

    Private _medication_code_id As Int32


    Public Sub New(ByVal medication_code_id As Int32)
        MyBase.new()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call

        If medication_code_id <> 0 Then

            _medication_code_id = medication_code_id
            Me.txtMedicationCodeId.Text = _medication_code_id.ToString

        End If

    End Sub

    Public Overrides Function GetNewKey() As Boolean

        Me.BindingContext(Me.myDataset, Me.ZTableName).Current("medication_code_id") = melralin.solutions.globals.swglobals.GetKey(Me.ZTableName, "medication_code_id")
        Return True

    End Function

    Public Event Populate()

    Public Overrides Function SaveComplete() As Boolean

        RaiseEvent Populate()

        Return True

    End Function

End Class
