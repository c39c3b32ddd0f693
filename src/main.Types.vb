' Holds helpers for the form: a numeric test, a text-and-ticks record, and a delegate that
' receives one record.
Partial Public Class main
    Inherits System.Windows.Forms.Form

    'Validation Áp
    Public NotInheritable Class Validation
        '----------------------------------------------------------------------
        'StringŐ^ varȘ numericŐ^ ĖŘ true Ź∑ éłÉē false
        '----------------------------------------------------------------------
        Public Shared Function IsNumeric(ByVal stTarget As String) As Boolean
            Dim dTarget As Double = 0
            ' NumberStyles.Any with a Nothing provider parses by the current culture, so thousands
            ' separators, currency symbols and exponents pass; the parsed value is thrown away.
            Return Double.TryParse(stTarget, System.Globalization.NumberStyles.Any, Nothing, dTarget)
        End Function
        Public Shared Function IsNumeric(ByVal oTarget As Object) As Boolean
            ' A Nothing argument throws on ToString rather than returning false.
            Return IsNumeric(oTarget.ToString())
        End Function
    End Class

    'Ť╔Ź\ť┐ÉČ
    Public Structure DataSet
        Public text As String
        Public ticks As Long
    End Structure

    'ÉöŚ}Ź\ť┐ÉČ
    Public Delegate Sub ReceivedDelegate(ByVal dataSet As DataSet)

End Class
