''' <summary>
''' Describes one editable field: the column it maps to, its label and category, the validation rule
''' and control type to use, whether it is shown, its default value, and a read-only flag. The
''' constructor sets every field, and read-only stays False unless passed.
''' </summary>
Public Class JellyEntityClass

    Public Sub New(Category As String, ColumnName As String, ColumnDisplayName As String, _
                   ValidationRule As JellyValidationRules, Visble As JellyFieldVisibility, _
                   ControlType As JellyControlTypes, DefaultValue As Object, Optional IsReadOnly As Boolean = False)
        Me.Category = Category
        Me.ColumnName = ColumnName
        Me.ColumnDisplayName = ColumnDisplayName
        Me.ValidationRule = ValidationRule
        Me.Visble = Visble
        Me.ControlType = ControlType
        Me.DefaultValue = DefaultValue
        Me.IsReadonly = IsReadOnly
    End Sub

    ''' <summary>
    ''' These values only name the rules; nothing in this class checks a value against them.
    ''' </summary>
    Public Enum JellyValidationRules
        OptionalValue
        NotEmpty
        IsNumeric
        IsNumericGreatherThanZero
    End Enum
    Public Enum JellyFieldVisibility
        Show
        Hide
    End Enum
    Public Enum JellyControlTypes
        MemoExEdit
        PickImage
        Password
        LookupEdit
        TextBoxReadOnly
        TextBoxUnicode
        ComboBox
        TextBox
        CheckBox
        Spin
        DatePicker
    End Enum
    Public Category As String
    Public ColumnName As String
    Public ColumnDisplayName As String
    Public ValidationRule As JellyValidationRules
    Public Visble As JellyFieldVisibility
    Public ControlType As JellyControlTypes
    ''' <summary>
    ''' Typed as Object, so it can hold whatever type the chosen control expects.
    ''' </summary>
    Public DefaultValue As Object
    Public IsReadonly As Boolean
End Class
