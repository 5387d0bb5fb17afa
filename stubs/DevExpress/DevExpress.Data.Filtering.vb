' Stand-in for DevExpress.Data.Filtering (DevExpress filter criteria objects): criteria that can be written as filter text.
Namespace DevExpress.Data.Filtering

    Public Enum BinaryOperatorType
        Equal
        NotEqual
        Greater
        Less
        LessOrEqual
        GreaterOrEqual
    End Enum

    Public Enum GroupOperatorType
        [And]
        [Or]
    End Enum

    ''' <summary>
    ''' Empty here, unlike DevExpress, whose CriteriaOperator can also parse filter text; in this
    ''' stub, only BinaryOperator and GroupOperator produce text, through their own ToString.
    ''' </summary>
    Public MustInherit Class CriteriaOperator
    End Class

    ''' <summary>A comparison of a property with a value, e.g. [Date] &gt;= #2014-01-01#.</summary>
    Public Class BinaryOperator
        Inherits CriteriaOperator
        Public ReadOnly Property PropertyName As String
        Public ReadOnly Property Value As Object
        Public ReadOnly Property OperatorType As BinaryOperatorType

        Public Sub New(propertyName As String, value As Object, type As BinaryOperatorType)
            Me.PropertyName = propertyName : Me.Value = value : OperatorType = type
        End Sub

        Public Overrides Function ToString() As String
            Dim ops = {"=", "<>", ">", "<", "<=", ">="}
            Dim v = If(TypeOf Value Is Date, "#" & CDate(Value).ToString("yyyy-MM-dd HH:mm:ss") & "#",
                       If(TypeOf Value Is String, "'" & CStr(Value).Replace("'", "''") & "'", Convert.ToString(Value, Globalization.CultureInfo.InvariantCulture)))
            Return "[" & PropertyName & "] " & ops(OperatorType) & " " & v
        End Function
    End Class

    ''' <summary>Criteria joined with And or Or.</summary>
    Public Class GroupOperator
        Inherits CriteriaOperator
        Public ReadOnly Property OperatorType As GroupOperatorType
        Public ReadOnly Property Operands As New List(Of CriteriaOperator)

        Public Sub New(type As GroupOperatorType, ParamArray operands As CriteriaOperator())
            OperatorType = type
            Me.Operands.AddRange(operands)
        End Sub

        Public Overrides Function ToString() As String
            Return "(" & String.Join(If(OperatorType = GroupOperatorType.And, " And ", " Or "), Operands.Select(Function(o) o.ToString())) & ")"
        End Function
    End Class

End Namespace
