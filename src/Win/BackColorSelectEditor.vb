Namespace Win

    ''' <summary>
    ''' Design-time editor of MLightPanel.BackColorInfo: the property grid's "..." button opens
    ''' frmBackColor on a copy of the value, and the grid row shows a swatch of the fill.
    ''' </summary>
    Public Class BackColorSelectEditor
        Inherits System.Drawing.Design.UITypeEditor

        Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            Return System.Drawing.Design.UITypeEditorEditStyle.Modal
        End Function

        ''' <summary>
        ''' Returns the dialog's values on OK; on Cancel, or with no editor service, the value given.
        ''' </summary>
        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
            If provider Is Nothing Then Return value
            Dim editorService As System.Windows.Forms.Design.IWindowsFormsEditorService = TryCast(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), System.Windows.Forms.Design.IWindowsFormsEditorService)
            If editorService Is Nothing Then Return value

            Using dialog As New frmBackColor
                dialog.ColorBackInfo = TryCast(value, clsBackColorInfo)
                If editorService.ShowDialog(dialog) = DialogResult.OK Then Return dialog.ColorBackInfo
            End Using
            Return value
        End Function

        Public Overrides Function GetPaintValueSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Sub PaintValue(ByVal e As System.Drawing.Design.PaintValueEventArgs)
            Dim info As clsBackColorInfo = TryCast(e.Value, clsBackColorInfo)
            If info IsNot Nothing Then info.FillBackGround(e)
        End Sub

    End Class

End Namespace
