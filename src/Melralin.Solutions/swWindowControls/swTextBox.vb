Namespace Global.Melralin.Solutions.swWindowControls

    ''' <summary>
    ''' A text box a form binds by ZColumnName (its Text is the column's value). The Z_Val_*
    ''' settings are kept as the designers set them.
    ''' </summary>
    Public Class swTextBox
        Inherits TextBox

        ' Several names mean "no pattern" / "no validation"; the designers of different versions use each.
        Public Enum RegularExpressionModes
            None = 0
            NoPattern = 0
            Off = 0
            Regular_Expression_Patterns_Disabled = 0
            noEntry = 0
            Email = 1
        End Enum

        Public Enum ValidationModes
            None = 0
            NoValidation = 0
            Off = 0
            Validation_Disabled = 0
            noEntry = 0
            MaskedEdit = 1
            RegExpression = 2
        End Enum

        Public Property ZColumnName As String
        Public Property ZControlId As Long
        Public Property ZDataType As String
        Public Property ZIsKey As Boolean
        Public Property ZNotesMiscKey As Boolean
        Public Property ZScreenPartId As Long
        Public Property ZTableName As String
        Public Property Z_Val_FieldReference As Object
        Public Property Z_Val_MaskEdit As String
        Public Property Z_Val_RegExPattern As RegularExpressionModes
        Public Property Z_Val_Required As Boolean
        Public Property Z_Val_ShowErrorIcon As Boolean
        Public Property Z_Val_ValidationMode As ValidationModes
        Public Property Z_Val_ValidText As String
        Public Property EnableSpellChecking As Boolean

    End Class

End Namespace
