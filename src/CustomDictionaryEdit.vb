' Edits one custom dictionary word through the base save form's hooks. ValidateForm rejects an
' empty word, GetNewKey gives the current dataset row a custom_id from GetKey, and SaveComplete
' raises Populate so a listening grid reloads. An id of 0 means a new word, so _customId and the
' id box stay unset.
Imports Melralin.Solutions.globals.swglobals

Public Class CustomDictionaryEdit
    Inherits melralin.solutions.swfrmStandardSave.swfrmStandardSave

    Private _customId As Integer
    Public Event Populate()

    Public Sub New(ByVal customId As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        If customId = 0 Then Exit Sub
        _customId = customId
        txtCustomId.Text = customId.ToString
    End Sub

    Public Overrides Function SaveBegin() As Boolean
        Return True
    End Function

    Public Overrides Function ValidateForm() As Boolean
        If txtWord.Text = "" Then
            MessageBox.Show("You must add a custom word before saving.")
            Return False
        End If
        Return True
    End Function

    Public Overrides Function GetNewKey() As Boolean
        Me.BindingContext(myDataset, ZTableName).Current("custom_id") = GetKey(ZTableName, "custom_id")
        Return True
    End Function

    Public Overrides Function SaveComplete() As Boolean
        RaiseEvent Populate()
        Return True
    End Function
End Class
