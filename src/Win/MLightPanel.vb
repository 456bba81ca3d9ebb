' Implements a WinForms panel that paints its whole background through a clsBackColorInfo object
' instead of the standard BackColor and BackgroundImage. Each constructor creates that object, the
' BackColorInfo property copies new settings into it, and the Paint handler hands it the paint
' arguments with the full panel rectangle. Setting the property or resizing the panel invalidates
' the control, which leads to a repaint. The standard background members are hidden from the
' designer but still pass through to the base Panel.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.Design

Namespace Win

    <DefaultEvent("BackColorInfoChanged"), AttributeUsage(AttributeTargets.All), DefaultProperty("BackColorInfo"), ToolboxBitmap(GetType(Sellemex.Win.MLightPanel), "MLightPanel")> _
    Public Class MLightPanel
        Inherits Panel

#Region "Variables"
        ''' <summary>
        ''' Created in every constructor and only copied into afterwards, so Paint can use it
        ''' without a null check.
        ''' </summary>
        Dim _BackColorInfo As clsBackColorInfo
#End Region

#Region "Events"
        ''' <summary>
        ''' Raised only by the BackColorInfo setter, after Invalidate, with the panel as sender.
        ''' </summary>
        Public Shadows Event BackColorInfoChanged(ByVal sender As Object)
#End Region

#Region "Properties"
        ' - this code makes the property to be visible in the property page
        ' even if it is only visible here in the VB file
        <Category("Appearance"), Browsable(True), EditorBrowsable(), Description("BackColorInfo contains information about enhanced coloring"), Editor(GetType(BackColorSelectEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        Public Property BackColorInfo() As clsBackColorInfo
            Get
                Return _BackColorInfo
            End Get
            Set(ByVal Value As clsBackColorInfo)
                ' Nothing is ignored, so no event is raised and the stored settings stay as they
                ' were.
                If Value Is Nothing Then
                    Exit Property
                End If
                ' Copies into the panel's own instance instead of replacing the field, so the
                ' field always holds the object created by the constructor.
                _BackColorInfo.CopyFrom(Value)
                Me.Invalidate()
                RaiseEvent BackColorInfoChanged(Me)
            End Set
        End Property

        ' - these properties are removed from the property window
        <Browsable(False), EditorBrowsable(EditorBrowsableState.Never)> Public Shadows Property BackColor() As Color
            Get
                ' The hidden members still forward to Panel, so code that sets them works as
                ' before.
                Return MyBase.BackColor
            End Get
            Set(ByVal Value As Color)
                MyBase.BackColor = Value
            End Set
        End Property

        <Browsable(False), EditorBrowsable(EditorBrowsableState.Never)> Public Shadows Property BackgroundImage() As Image
            Get
                Return MyBase.BackgroundImage
            End Get
            Set(ByVal Value As Image)
                MyBase.BackgroundImage = Value
            End Set
        End Property

        <Browsable(False), EditorBrowsable(EditorBrowsableState.Never)> Public Shadows Property BackgroundImageLayout() As ImageLayout
            Get
                Return MyBase.BackgroundImageLayout
            End Get
            Set(ByVal newBackgroundImageLayout As ImageLayout)
                MyBase.BackgroundImageLayout = newBackgroundImageLayout
            End Set
        End Property

        <Category("Appearance"), Description("About"), Browsable(True), EditorBrowsable()> _
        Public ReadOnly Property About() As String
            Get
                Dim myAppInfo As Microsoft.VisualBasic.ApplicationServices.AssemblyInfo = My.Application.Info
                Return myAppInfo.AssemblyName + " v" + myAppInfo.Version.Major.ToString + "." + myAppInfo.Version.Minor.ToString + " by " + myAppInfo.CompanyName
            End Get
        End Property
#End Region

#Region "Event handlers for Property Page"
        ' - these events hide the base events from the property page
        <EditorBrowsable(EditorBrowsableState.Never), Browsable(False)> _
        Public Shadows Event BackgroundImageChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        <EditorBrowsable(EditorBrowsableState.Never), Browsable(False)> _
        Public Shadows Event BackgroundImageLayoutChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        <EditorBrowsable(EditorBrowsableState.Never), Browsable(False)> _
        Public Shadows Event BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Public Sub New()
            MyBase.New()
            _BackColorInfo = New clsBackColorInfo
            Me.Invalidate()
        End Sub

        Public Sub New(ByVal newBackColorInfo As clsBackColorInfo)
            MyBase.New()
            Try
                ' The fresh instance is assigned before copying, so if CopyFrom throws, the panel
                ' keeps default settings.
                _BackColorInfo = New clsBackColorInfo
                _BackColorInfo.CopyFrom(newBackColorInfo)
                Me.Invalidate()
            Catch

            End Try
        End Sub

        Private Sub MLightPanel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
            ' The rectangle is the full Width by Height, not the invalidated clip area, so the
            ' whole background is passed on every paint.
            _BackColorInfo.FillBackGround(e, New Rectangle(0, 0, Me.Width, Me.Height))
        End Sub

        Private Sub MLightPanel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
            ' Painting depends on the whole panel size, so the entire panel is invalidated to
            ' repaint areas that were already visible as well as newly exposed ones.
            Me.Invalidate()
        End Sub

#End Region

    End Class

End Namespace
