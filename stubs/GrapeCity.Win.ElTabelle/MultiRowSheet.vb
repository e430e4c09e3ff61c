' Stand-in for the commercial multi-row grid, which no package registry serves.
' It holds only what the menu's designer sets; the menu keeps the sheet hidden.
Imports System.ComponentModel
Imports System.Globalization

Public Class MultiRowSheet
    Inherits System.Windows.Forms.Control
    Implements ISupportInitialize

    Public Property Data As TemplateData

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class

''' <summary>The sheet's layout as the designer stores it in the form's resources, as text.</summary>
<TypeConverter(GetType(TemplateDataConverter))>
Public Class TemplateData
    Public Text As String
End Class

Public Class TemplateDataConverter
    Inherits TypeConverter

    Public Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean
        Return sourceType Is GetType(String)
    End Function

    Public Overrides Function ConvertFrom(context As ITypeDescriptorContext, culture As CultureInfo, value As Object) As Object
        Return New TemplateData With {.Text = CStr(value)}
    End Function
End Class
