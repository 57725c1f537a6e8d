Namespace TSSIFL.Utility

    Public Module General

        ' True when value equals one of values.
        Public Function InStrings(ByVal value As String, ByVal ParamArray values() As String) As Boolean
            Return Array.IndexOf(values, value) >= 0
        End Function

    End Module

End Namespace
