' Lets a property grid show a numeric data-type code as a name picked from a fixed drop-down list.
' GetStandardValues supplies the names, ConvertFrom turns a chosen name into its code, and
' ConvertTo turns a stored code back into a name for display. All three methods hold the same
' thirteen names, so they must be kept in step.
Imports System.ComponentModel

Namespace briraren

''' <summary>
''' Maps the data type names shown in a property grid to numeric codes and back; "entero" is
''' code 130.
''' </summary>
Public Class dataTypeConverter

    Inherits TypeConverter
    ''' <summary>
    ''' Rebuilt on every GetStandardValues call, so it holds nothing between calls.
    ''' </summary>
    Private values As ArrayList


    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        ' Any source type other than String or Integer returns False, so the base class handles
        ' conversion from it.
        If sourceType Is GetType(String) Or sourceType Is GetType(Integer) Then
            Return True
        Else
            Return False
        End If
    End Function 'CanConvertFrom

    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        If TypeOf value Is String Then
            ' Each offered name has its own code, its ADO type code but for "entero"; any other
            ' string converts to code 0, and an integer is already a code.
            Select Case value
                Case "entero"
                    Return 130
                Case "doble"
                    Return 5
                Case "fecha"
                    Return 7
                Case "fechaLarga"
                    Return 135
                Case "cadena"
                    Return 129
                Case "enteroCorto"
                    Return 2
                Case "enteroLargo"
                    Return 20
                Case "decimalx"
                    Return 14
                Case "booleano"
                    Return 11
                Case "blob"
                    Return 205
                Case "varchar"
                    Return 200
                Case "texto"
                    Return 201
                Case "guid"
                    Return 72
                Case Else
                    Return 0
            End Select
        Else
            ' A non-string value, such as an Integer, is returned unchanged with no check that it
            ' is a known code.
            Return value
        End If
    End Function 'ConvertFrom


    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object

        If destinationType Is GetType(String) Then
            ' Each code maps back to its name; any other value shows the same fixed text.
            Select Case value
                ' The cases are string literals while the value is an Object, so a stored code is
                ' matched through late-bound comparison; for example, a value of 130 shows as
                ' "entero".
                Case "130"
                    Return "entero"
                Case "5"
                    Return "doble"
                Case "7"
                    Return "fecha"
                Case "135"
                    Return "fechaLarga"
                Case "129"
                    Return "cadena"
                Case "2"
                    Return "enteroCorto"
                Case "20"
                    Return "enteroLargo"
                Case "14"
                    Return "decimalx"
                Case "11"
                    Return "booleano"
                Case "205"
                    Return "blob"
                Case "200"
                    Return "varchar"
                Case "201"
                    Return "texto"
                Case "72"
                    Return "guid"
                Case Else
                    Return "jkjkjk"
            End Select
        End If

        ' Any destination type other than String falls through to the base converter.
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function 'ConvertTo

    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        ' Returning True makes the grid offer the names from GetStandardValues as a drop-down
        ' list.
        Return True
    End Function 'GetStandardValuesSupported

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        ' Holds the same names, in the same order, as the cases in ConvertFrom; a name added here
        ' without a case there would convert to 0.
        values = New ArrayList(New [String]() _
             {"entero", "doble", "fecha", "fechaLarga", "cadena", "enteroCorto", "enteroLargo", "decimalx", "booleano", "blob", _
             "varchar", "texto", "guid"})
        Dim valueCollection As New StandardValuesCollection(values)
        Return valueCollection
    End Function 'GetStandardValues

End Class

End Namespace
