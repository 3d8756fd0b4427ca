' Stand-in for Artech.TemplateEngine, which can't be had: only the members that serializacion's
' aplicarPlantilla calls. A template is the text of its file in Handlebars syntax; the Handlebars.Net
' package compiles it and renders it with the template's property table as its data.
Imports HandlebarsDotNet

Namespace Artech.TemplateEngine

    Public Class TemplateUtil

        ''' <summary>
        ''' A compiler for the template held in the file archivo.
        ''' </summary>
        Public Shared Function GetCompiler(ByVal archivo As String) As TemplateCompiler
            Dim compiler As New TemplateCompiler
            compiler.texto = System.IO.File.ReadAllText(archivo)
            Return compiler
        End Function

    End Class

    Public Class TemplateCompiler
        Friend texto As String = ""
        Private compilada As HandlebarsTemplate(Of Object, Object)

        ''' <summary>
        ''' The messages of the last Compile; empty when the template compiled.
        ''' </summary>
        Public ReadOnly Errors As New List(Of String)

        Public Sub Compile()
            Errors.Clear()
            compilada = Nothing
            Try
                compilada = Handlebars.Compile(texto)
            Catch ex As HandlebarsException
                Errors.Add(ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' A template ready to render; it throws when the last Compile failed.
        ''' </summary>
        Public Function CreateInstance() As Template
            If compilada Is Nothing Then
                Throw New InvalidOperationException(String.Join(" ", Errors))
            End If
            Dim instancia As New Template
            instancia.compilada = compilada
            Return instancia
        End Function

        ''' <summary>
        ''' An empty table for the template's properties.
        ''' </summary>
        Public Function GetPropertiesObject() As Helper.PropertyTable
            Return New Helper.PropertyTable
        End Function

    End Class

    Public Class TemplateInfo
        Public PropertiesObject As Helper.PropertyTable
    End Class

    Public Class Template
        Friend compilada As HandlebarsTemplate(Of Object, Object)
        Private ReadOnly info As New TemplateInfo

        Public Function GetTemplateInfo() As TemplateInfo
            Return info
        End Function

        ''' <summary>
        ''' The template's text with the values of its property table.
        ''' </summary>
        Public Function Render() As String
            Return compilada(info.PropertiesObject)
        End Function

    End Class

End Namespace
