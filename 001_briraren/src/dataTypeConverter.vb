Imports System.ComponentModel

Namespace briraren

''' <summary>
''' Maps data type names shown in a property grid to numeric codes; only "entero" (code 130) is
''' mapped in both directions.
''' </summary>
Public Class dataTypeConverter

    Inherits TypeConverter
    Private values As ArrayList


    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        If sourceType Is GetType(String) Or sourceType Is GetType(Integer) Then
            Return True
        Else
            Return False
        End If
    End Function 'CanConvertFrom

    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        If TypeOf value Is String Then
            ' Any string other than "entero", and any non-string value, converts to code 0.
            Select Case value
                Case "entero"
                    Return 130
                Case Else
                    Return 0
            End Select
        Else
            Return 0
        End If
    End Function 'ConvertFrom


    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object

        If destinationType Is GetType(String) Then
            ' Only 130 maps back to "entero"; every other value shows the same fixed text.
            Select Case value
                Case "130"
                    Return "entero"
                Case Else
                    Return "jkjkjk"
            End Select
        End If

        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function 'ConvertTo

    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function 'GetStandardValuesSupported

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        ' Rebuilt on every call. The grid still accepts typed text, because the list is not marked
        ' exclusive.
        values = New ArrayList(New [String]() _
             {"entero", "doble", "fecha", "fechaLarga", "cadena", "enteroCorto", "enteroLargo", "decimalx", "booleano", "blob", _
             "varchar", "texto", "guid"})
        Dim valueCollection As New StandardValuesCollection(values)
        Return valueCollection
    End Function 'GetStandardValues

End Class

End Namespace
