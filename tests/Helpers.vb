' Windows Forms under Mono keeps one message loop: the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Helpers

    ''' <summary>Paints a 100x60 MLightPanel over a blue BackColor into a bitmap.</summary>
    Function Render(ByVal info As Win.clsBackColorInfo) As Bitmap
        Using lightPanel As New Win.MLightPanel With {.Size = New Size(100, 60), .BackColor = Color.Blue}
            lightPanel.BackColorInfo = info
            Return Snapshot(lightPanel)
        End Using
    End Function

    ''' <summary>Paints the panel into a bitmap of its size.</summary>
    Function Snapshot(ByVal lightPanel As Win.MLightPanel) As Bitmap
        Dim bmp As New Bitmap(lightPanel.Width, lightPanel.Height)
        lightPanel.DrawToBitmap(bmp, New Rectangle(Point.Empty, lightPanel.Size))
        Return bmp
    End Function

    ''' <summary>A 20x20 image, red on its left half and yellow on its right.</summary>
    Function RedYellowImage() As Bitmap
        Dim image As New Bitmap(20, 20)
        Using g As Graphics = Graphics.FromImage(image)
            g.Clear(Color.Red)
            g.FillRectangle(Brushes.Yellow, 10, 0, 10, 20)
        End Using
        Return image
    End Function

    Sub AssertNear(ByVal expected As Color, ByVal actual As Color, Optional ByVal tolerance As Integer = 40)
        Assert.True(Math.Abs(CInt(expected.R) - actual.R) <= tolerance AndAlso Math.Abs(CInt(expected.G) - actual.G) <= tolerance AndAlso Math.Abs(CInt(expected.B) - actual.B) <= tolerance,
                    String.Format("expected near {0}, got {1}", expected, actual))
    End Sub

    Function FindControl(Of T As Control)(ByVal dialog As Form, ByVal name As String) As T
        Return CType(dialog.Controls.Find(name, True)(0), T)
    End Function

End Module

''' <summary>
''' Plays the property grid's part for BackColorSelectEditor: shows the dialog modally, lets the
''' test work its controls once it is shown, and closes it with the given answer.
''' </summary>
Friend Class DialogService
    Implements IServiceProvider, System.Windows.Forms.Design.IWindowsFormsEditorService

    Private ReadOnly _work As Action(Of Form)
    Private ReadOnly _answer As DialogResult

    Sub New(ByVal work As Action(Of Form), ByVal answer As DialogResult)
        _work = work
        _answer = answer
    End Sub

    Function GetService(ByVal serviceType As Type) As Object Implements IServiceProvider.GetService
        If serviceType Is GetType(System.Windows.Forms.Design.IWindowsFormsEditorService) Then Return Me
        Return Nothing
    End Function

    Function ShowDialog(ByVal dialog As Form) As DialogResult Implements System.Windows.Forms.Design.IWindowsFormsEditorService.ShowDialog
        ' A failure inside the dialog is held until it has closed, so that no test waits on it.
        Dim failure As Exception = Nothing
        AddHandler dialog.Shown, Sub()
                                     Try
                                         _work(dialog)
                                     Catch ex As Exception
                                         failure = ex
                                     End Try
                                     dialog.DialogResult = _answer
                                 End Sub
        Dim result As DialogResult = dialog.ShowDialog()
        If failure IsNot Nothing Then Throw failure
        Return result
    End Function

    Sub CloseDropDown() Implements System.Windows.Forms.Design.IWindowsFormsEditorService.CloseDropDown
    End Sub

    Sub DropDownControl(ByVal control As Control) Implements System.Windows.Forms.Design.IWindowsFormsEditorService.DropDownControl
    End Sub

End Class
