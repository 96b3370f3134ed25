''' <summary>
''' Simple value, name, type pair class to encapsulate a Stored Procedure parameter value.
''' </summary>
Public Class Param

    'Managed options for NULL and Empty value states
#Region " Variables "
    Private _valueIsNull As Boolean
    Private _value As Object
#End Region

#Region " Properties "

    Public Property Name() As String

    Public Property ParamType() As String

    Public Property Value() As Object
        Get
            ' Value never returns Nothing or DBNull, so callers can treat it as a value without a
            ' null check.
            If IsDBNull(_value) Then Return ""
            Return _value
        End Get
        Set(ByVal value As Object)
            ' A null is stored as an empty string plus the flag. Only ValueIsDBNull can tell it
            ' apart from a real empty string.
            If value Is Nothing OrElse IsDBNull(value) Then
                _value = ""
                _valueIsNull = True
            Else
                _value = value
                _valueIsNull = False
            End If
        End Set
    End Property

    Public Property ValueIsDBNull() As Boolean
        Get
            Return _valueIsNull
        End Get
        Set(ByVal value As Boolean)
            _valueIsNull = value
            ' Setting the flag to True discards any value held. Setting it to False leaves the
            ' value unchanged.
            If value Then _value = ""
        End Set
    End Property

#End Region

    Public Sub New()

    End Sub

End Class
