' Stand-in for DevComponents DotNetBar, a commercial Windows Forms control suite that no package
' registry serves. Each type is the matching Windows Forms control doing its real work; properties
' that only style the look are accepted and otherwise unused.
Imports System.ComponentModel

Namespace DevComponents.DotNetBar
    Public Enum eStyleBorderType
        None
        Solid
    End Enum
    Public Enum eCornerType
        Square
        Rounded
    End Enum
    Public Enum eHotTrackingStyle
        [Default]
        Image
    End Enum
    Public Enum eButtonStyle
        [Default]
        ImageAndText
    End Enum
    Public Enum eColorSchemePart
        None
        PanelBackground
        PanelBackground2
        PanelBorder
        PanelText
        BarBackground
        BarBackground2
        BarDockedBorder
    End Enum
    Public Enum eShortcut
        None
        AltDown
    End Enum
    Public Enum eDotNetBarStyle
        VS2005
    End Enum
    Public Enum eBorderType
        None
        SingleLine
    End Enum

    ''' <summary>Style settings of a control or item: accepted, not drawn.</summary>
    Public Class ElementStyle
        Public Property [Class] As String
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property BackColorGradientAngle As Integer
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BorderColor As Color
        Public Property BorderColor2 As Color
        Public Property BorderTop As eStyleBorderType
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderRight As eStyleBorderType
        Public Property BorderTopColor As Color
        Public Property BorderBottomColor As Color
        Public Property BorderLeftColor As Color
        Public Property BorderRightColor As Color
        Public Property BorderTopColorSchemePart As eColorSchemePart
        Public Property BorderTopWidth As Integer
        Public Property BorderBottomWidth As Integer
        Public Property BorderLeftWidth As Integer
        Public Property BorderRightWidth As Integer
        Public Property CornerDiameter As Integer
        Public Property CornerTypeTopLeft As eCornerType
        Public Property CornerTypeTopRight As eCornerType
        Public Property TextColor As Color
    End Class

    Public Class ColorEx
        Public Property ColorSchemePart As eColorSchemePart
    End Class

    ''' <summary>PanelEx.Style: its BackgroundImage is shown by the panel.</summary>
    Public Class ItemStyle
        Private ReadOnly oPanel As Panel
        Friend Sub New(panel As Panel)
            oPanel = panel
        End Sub
        Public Property Alignment As StringAlignment
        Public ReadOnly Property BackColor1 As New ColorEx
        Public ReadOnly Property BackColor2 As New ColorEx
        Public ReadOnly Property BorderColor As New ColorEx
        Public ReadOnly Property ForeColor As New ColorEx
        Public Property Border As eBorderType
        Public Property GradientAngle As Integer
        Public Property BackgroundImage As Image
            Get
                Return oPanel.BackgroundImage
            End Get
            Set(value As Image)
                oPanel.BackgroundImage = value
                oPanel.BackgroundImageLayout = ImageLayout.Stretch
            End Set
        End Property
    End Class

    Public Class LabelX
        Inherits Label
        Public Property SingleLineColor As Color
        Public Property TextAlignment As StringAlignment
            Get
                Return If(TextAlign = ContentAlignment.MiddleRight, StringAlignment.Far, If(TextAlign = ContentAlignment.MiddleCenter, StringAlignment.Center, StringAlignment.Near))
            End Get
            Set(value As StringAlignment)
                TextAlign = If(value = StringAlignment.Far, ContentAlignment.MiddleRight, If(value = StringAlignment.Center, ContentAlignment.MiddleCenter, ContentAlignment.MiddleLeft))
            End Set
        End Property
    End Class

    Public Class PanelEx
        Inherits Panel
        Public Sub New()
            Style = New ItemStyle(Me)
        End Sub
        Public ReadOnly Property Style As ItemStyle
        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
    End Class

    Public Class MarkupLinkClickEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>An entry of an ExplorerBar: a group, a button or a check box.</summary>
    Public Class BaseItem
        Inherits Component
        Private sText As String = ""
        Private bVisible As Boolean = True
        Private bEnabled As Boolean = True
        Public Event Click As EventHandler
        ''' <summary>Raised when a change needs the bar to lay its entries out again.</summary>
        Friend Event Cambio As EventHandler

        Public Sub New()
            SubItems = New SubItemCollection(Me)
        End Sub
        Public Property Name As String
        Public Property Cursor As Cursor
        Public Property ThemeAware As Boolean
        Public ReadOnly Property SubItems As SubItemCollection
        Public Property Text As String
            Get
                Return sText
            End Get
            Set(value As String)
                sText = value
                ActualizarControl()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return bVisible
            End Get
            Set(value As Boolean)
                bVisible = value
                RaiseEvent Cambio(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return bEnabled
            End Get
            Set(value As Boolean)
                bEnabled = value
                ActualizarControl()
            End Set
        End Property

        Friend Sub AvisarCambio(sender As Object, e As EventArgs)
            RaiseEvent Cambio(sender, e)
        End Sub
        Protected Sub OnClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
        ''' <summary>The control that shows this item inside the bar, made once.</summary>
        Friend Overridable Function Control() As Control
            Return Nothing
        End Function
        Protected Overridable Sub ActualizarControl()
        End Sub
    End Class

    Public Class SubItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseItem)
        Private ReadOnly oDueno As BaseItem
        Friend Sub New(dueno As BaseItem)
            oDueno = dueno
        End Sub
        Public Sub AddRange(items As BaseItem())
            For Each oItem As BaseItem In items
                Add(oItem)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As BaseItem)
            MyBase.InsertItem(index, item)
            AddHandler item.Cambio, AddressOf oDueno.AvisarCambio
            oDueno.AvisarCambio(oDueno, EventArgs.Empty)
        End Sub
    End Class

    Public Class ButtonItem
        Inherits BaseItem
        Private oBoton As Button
        ''' <summary>
        ''' ButtonStyle and the hot-tracking settings below are kept but never applied, so the
        ''' button does not change when the pointer is over it, unlike the library's item.
        ''' </summary>
        Public Property ButtonStyle As eButtonStyle
        Public Property ForeColor As Color = Color.Black
        Public Property HotFontUnderline As Boolean
        Public Property HotForeColor As Color
        Public Property HotTrackingStyle As eHotTrackingStyle
        Friend Overrides Function Control() As Control
            If oBoton Is Nothing Then
                oBoton = New BotonSinEscala With {.FlatStyle = FlatStyle.Flat, .TextAlign = ContentAlignment.MiddleLeft, .Tag = Me, .Height = 24}
                oBoton.FlatAppearance.BorderSize = 0
                AddHandler oBoton.Click, Sub() OnClick()
                ActualizarControl()
            End If
            Return oBoton
        End Function
        ''' <summary>
        ''' ForeColor and Cursor reach the button only here, so a later change to them shows only
        ''' once the control is first made or Text or Enabled is set again.
        ''' </summary>
        Protected Overrides Sub ActualizarControl()
            If oBoton Is Nothing Then Return
            oBoton.Text = Text
            oBoton.Enabled = Enabled
            oBoton.ForeColor = ForeColor
            If Cursor IsNot Nothing Then oBoton.Cursor = Cursor
        End Sub
    End Class

    ''' <summary>The form's font scaling leaves a Mono button without its text, so the entry keeps its size.</summary>
    Friend Class BotonSinEscala
        Inherits Button
        Protected Overrides Sub ScaleControl(factor As SizeF, specified As BoundsSpecified)
        End Sub
    End Class

    Public Class CheckBoxItem
        Inherits BaseItem
        Private oCheck As CheckBox
        Private bChecked As Boolean
        Public Property TextColor As Color = Color.Black
        Public Property Checked As Boolean
            Get
                Return bChecked
            End Get
            Set(value As Boolean)
                bChecked = value
                ActualizarControl()
            End Set
        End Property
        Friend Overrides Function Control() As Control
            If oCheck Is Nothing Then
                oCheck = New CheckBox With {.Tag = Me, .Height = 22}
                AddHandler oCheck.CheckedChanged, Sub() bChecked = oCheck.Checked
                AddHandler oCheck.Click, Sub() OnClick()
                ActualizarControl()
            End If
            Return oCheck
        End Function
        Protected Overrides Sub ActualizarControl()
            If oCheck Is Nothing Then Return
            oCheck.Text = Text
            oCheck.Checked = bChecked
            oCheck.Enabled = Enabled
            oCheck.ForeColor = TextColor
        End Sub
    End Class

    ''' <summary>A group of the bar: its title, then its items.</summary>
    Public Class ExplorerBarGroupItem
        Inherits BaseItem
        Private oTitulo As Label
        Public ReadOnly Property BackStyle As New ElementStyle
        Public ReadOnly Property TitleStyle As New ElementStyle
        Public ReadOnly Property TitleHotStyle As New ElementStyle
        Public Property CanCustomize As Boolean
        Public Property ExpandBackColor As Color
        Public Property ExpandBorderColor As Color
        Public Property ExpandForeColor As Color
        Public Property ExpandHotBackColor As Color
        Public Property ExpandHotBorderColor As Color
        Public Property ExpandHotForeColor As Color
        ''' <summary>
        ''' Expanded and HeaderExpands are stored and never read: the bar lists every item of a
        ''' visible group, where the library lets a collapsed group hide its items.
        ''' </summary>
        Public Property Expanded As Boolean
        Public Property HeaderExpands As Boolean
        Public Property XPSpecialGroup As Boolean
        Friend Overrides Function Control() As Control
            If oTitulo Is Nothing Then
                ' The title is always bold white text on a fixed blue, whatever TitleStyle,
                ' TitleHotStyle or BackStyle hold.
                oTitulo = New Label With {.Tag = Me, .Height = 26, .TextAlign = ContentAlignment.MiddleLeft,
                                         .BackColor = Color.FromArgb(0, 73, 181), .ForeColor = Color.White}
                oTitulo.Font = New Font(oTitulo.Font, FontStyle.Bold)
                ActualizarControl()
            End If
            Return oTitulo
        End Function
        Protected Overrides Sub ActualizarControl()
            If oTitulo IsNot Nothing Then oTitulo.Text = Text
        End Sub
    End Class

    ''' <summary>A side menu: each visible group shows its title and, under it, its visible items.</summary>
    Public Class ExplorerBar
        Inherits FlowLayoutPanel
        Implements ISupportInitialize
        Private ReadOnly oRaiz As New ExplorerBarGroupItem
        Public Sub New()
            FlowDirection = FlowDirection.TopDown
            WrapContents = False
            AutoScroll = True
            AddHandler oRaiz.Cambio, Sub() Distribuir()
        End Sub
        Public ReadOnly Property Groups As SubItemCollection
            Get
                Return oRaiz.SubItems
            End Get
        End Property
        Public ReadOnly Property BackStyle As New ElementStyle
        ''' <summary>
        ''' GroupImages and Images are kept, but no image is drawn on any group or item.
        ''' </summary>
        Public Property GroupImages As ImageList
        Public Property Images As ImageList
        Public Property ThemeAware As Boolean

        ''' <summary>Keeps one control per group and item, in order, showing those that are visible.</summary>
        Private Sub Distribuir()
            SuspendLayout()
            Dim iAncho As Integer = Math.Max(ClientSize.Width - 8, 50)
            Dim iOrden As Integer = 0
            For Each oGrupo As BaseItem In Groups
                Ubicar(oGrupo.Control(), oGrupo.Visible, iAncho, iOrden)
                For Each oItem As BaseItem In oGrupo.SubItems
                    Ubicar(oItem.Control(), oGrupo.Visible And oItem.Visible, iAncho, iOrden)
                Next
            Next
            ResumeLayout()
        End Sub
        Private Sub Ubicar(oControl As Control, bVisible As Boolean, iAncho As Integer, ByRef iOrden As Integer)
            If Not Controls.Contains(oControl) Then Controls.Add(oControl)
            Controls.SetChildIndex(oControl, iOrden)
            iOrden += 1
            oControl.Width = iAncho
            oControl.Visible = bVisible
        End Sub
        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            Distribuir()
        End Sub
        ''' <summary>
        ''' BeginInit does nothing here, so each item added before EndInit lays the bar out again as
        ''' it is inserted.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Distribuir()
        End Sub
    End Class
End Namespace

Namespace DevComponents.DotNetBar.Controls
    Public Class TextBoxX
        Inherits TextBox
        Public ReadOnly Property Border As New ElementStyle
    End Class

    Public Class CheckBoxX
        Inherits CheckBox
        Public Property TextColor As Color
            Get
                Return ForeColor
            End Get
            Set(value As Color)
                ForeColor = value
            End Set
        End Property
    End Class

    Public Class ListViewEx
        Inherits ListView
        Public ReadOnly Property Border As New ElementStyle
    End Class
End Namespace

Namespace DevComponents.Editors
    Public Enum eDateTimePickerFormat
        [Short]
        Custom
    End Enum
End Namespace

Namespace DevComponents.Editors.DateTimeAdv
    ''' <summary>
    ''' Visible and Shortcut do nothing: the picker always shows its own drop-down button, and no
    ''' key combination opens it.
    ''' </summary>
    Public Class DropDownButton
        Public Property Visible As Boolean
        Public Property Shortcut As DevComponents.DotNetBar.eShortcut
    End Class

    ''' <summary>
    ''' None of these settings reach the drop-down calendar, so the marked dates, the month shown
    ''' and the button choices are all ignored.
    ''' </summary>
    Public Class MonthCalendarSettings
        Public Property AnnuallyMarkedDates As Date()
        Public Property MarkedDates As Date()
        Public Property MonthlyMarkedDates As Date()
        Public Property WeeklyMarkedDays As DayOfWeek()
        Public Property DisplayMonth As Date
        Public Property ClearButtonVisible As Boolean
        Public Property TodayButtonVisible As Boolean
        Public ReadOnly Property BackgroundStyle As New DevComponents.DotNetBar.ElementStyle
        Public ReadOnly Property CommandsBackgroundStyle As New DevComponents.DotNetBar.ElementStyle
        Public ReadOnly Property NavigationBackgroundStyle As New DevComponents.DotNetBar.ElementStyle
    End Class

    Public Class DateTimeInput
        Inherits DateTimePicker
        Implements ISupportInitialize
        Public Property AutoAdvance As Boolean
        Public ReadOnly Property BackgroundStyle As New DevComponents.DotNetBar.ElementStyle
        Public ReadOnly Property ButtonDropDown As New DropDownButton
        Public ReadOnly Property MonthCalendar As New MonthCalendarSettings
        Private eFormato As DevComponents.Editors.eDateTimePickerFormat
        Public Sub New()
            MyBase.Format = DateTimePickerFormat.Short
        End Sub
        ''' <summary>
        ''' Only Custom gives a custom format and any other value shows the short date; the pattern
        ''' itself comes from the base picker's CustomFormat.
        ''' </summary>
        Public Shadows Property Format As DevComponents.Editors.eDateTimePickerFormat
            Get
                Return eFormato
            End Get
            Set(value As DevComponents.Editors.eDateTimePickerFormat)
                eFormato = value
                MyBase.Format = If(value = DevComponents.Editors.eDateTimePickerFormat.Custom, DateTimePickerFormat.Custom, DateTimePickerFormat.Short)
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
