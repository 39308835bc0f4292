Imports System.Drawing.Design

Namespace Global.fenlaVio.ComponentModel.Editor
''' <summary>
''' Edits a folder path in the property grid with a folder dialog.
''' </summary>
Public Class FolderEditor
    Inherits UITypeEditor

    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As UITypeEditorEditStyle
        Return UITypeEditorEditStyle.Modal
    End Function

    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
        Using dialog As New FolderBrowserDialog
            dialog.SelectedPath = CStr(value)
            ' Cancel keeps the path that was there.
            If dialog.ShowDialog() = DialogResult.OK Then Return dialog.SelectedPath
        End Using
        Return value
    End Function

End Class
End Namespace
