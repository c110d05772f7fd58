Imports Microsoft.VisualBasic.Strings
Imports System.Drawing.Drawing2D, System.Drawing.Text
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Namespace Main
''' <summary>
''' A MenuItem that draws itself. Popup items get a colored side bar with a 16-pixel icon, a
''' highlight in one of two IconStyles, and right-to-left layout; items on a MainMenu draw just
''' highlight and text.
''' </summary>
Public Class ODMenuItem
    Inherits MenuItem
    Public ExpWinName As String

    'private Enums and Constants
    Private Const COLOR_MENUHILIGHT As Integer = 29
    Private Const COLOR_MENUBAR As Integer = 30

    'Private Members
    Private m_Image As Image
    Private m_font As Font = SystemInformation.MenuFont
    Private w As Integer
    Private h As Integer
    Private m_SideColor As Color = SystemColors.Control
    Private m_HiliteColor As Color = SystemColors.Highlight
    Private m_HiliteBorderColor As Color = SystemColors.ControlDark
    Private m_ForeColor As Color = SystemColors.MenuText
    Private m_BackColor As Color = SystemColors.Menu
    Private m_BarColor As Color = SystemColors.Menu
    Private m_Style As IconStyle = IconStyle.IconShadow
    ''' <summary>
    ''' Set in OnMeasureItem and read by OnDrawItem and its helpers, so drawing uses the value from
    ''' the last measure pass of this item.
    ''' </summary>
    Private m_RTLMenu As Boolean

    'Declarations for XP Specific colors
    <DllImport("uxtheme.dll", EntryPoint:="IsAppThemed", CallingConvention:=CallingConvention.StdCall)>
    Private Shared Function IsAppThemed() As Boolean
    End Function

    <DllImport("user32.dll", EntryPoint:="GetSysColor", CallingConvention:=CallingConvention.StdCall)>
    Private Shared Function GetSysColor(ByVal index As Integer) As Integer
    End Function

    ''' <summary>
    ''' Empty text, no image, no click handler and no shortcut.
    ''' </summary>
    Public Sub New()
        MyClass.New("", Nothing, Nothing, Shortcut.None)
    End Sub

    ''' <summary>
    ''' OwnerDraw must be set here; without it Windows Forms never raises OnMeasureItem or
    ''' OnDrawItem for this item.
    ''' </summary>
    Public Sub New(ByVal [text] As String, ByVal image As Image,
    ByVal [onClick] As EventHandler, ByVal shortcut As Shortcut)

        ' IsAppThemed and GetSysColor, like the other Windows API functions, use the stdcall
        ' convention, which their declarations above name.

        'call MyBase (MenuItem) passing the Text, Onclick and Shortcut
        MyBase.New([text], [onClick], shortcut)

        'setOwnerDrawn to True, otherwise none of this stuff works
        Me.OwnerDraw = True
        ' Mono measures an owner-drawn item only when a MeasureItem handler is attached; this empty
        ' one lets OnMeasureItem below run there as it does on Windows.
        AddHandler MeasureItem, Sub(sender As Object, e As MeasureItemEventArgs)
                                End Sub

        'store our Image in our Private var
        m_Image = image

        'For WinXP, get different MenuBar and Highlight Colors
        If Environment.OSVersion.Version >= New Version(5, 1) Then
            If IsAppThemed() Then
                Dim clrTmp As Color = Color.FromArgb(GetSysColor(ODMenuItem.COLOR_MENUBAR))
                ' GetSysColor returns a COLORREF laid out as 0x00BBGGRR, which FromArgb reads as
                ' ARGB with zero alpha, so red and blue arrive swapped. Swapping them back and
                ' forcing alpha 255 gives the real color: 0x000000FF (red) reads as blue 255 and
                ' becomes Color(255, 255, 0, 0).
                m_BarColor = Color.FromArgb(255, clrTmp.B, clrTmp.G, clrTmp.R)
                clrTmp = Color.FromArgb(GetSysColor(ODMenuItem.COLOR_MENUHILIGHT))
                m_HiliteColor = Color.FromArgb(255, clrTmp.B, clrTmp.G, clrTmp.R)
            End If
        End If
    End Sub

    <Description("Sets the highlight style of this MenuItem."),
    Category("Appearance"), DefaultValue(GetType(IconStyle), "IconShadow")> _
    Public Property HiLiteStyle() As ODMenuItem.IconStyle
        Get
            Return m_Style
        End Get
        Set(ByVal Value As ODMenuItem.IconStyle)
            m_Style = Value
        End Set
    End Property

    <Description("The Image to be displayed in MenuItems Sidebar."), _
    Category("Appearance"), DefaultValue(GetType(Image), "None")> _
    Public Property Image() As Image
        Get
            Return m_Image
        End Get
        Set(ByVal Value As Image)
            m_Image = Value
        End Set
    End Property

    <Description("The Font that displays in this MenuItem."), _
        Category("Appearance")>
    Public Overloads Property Font() As Font
        Get
            Return m_font
        End Get
        Set(ByVal Value As Font)
            ' A Nothing value never equals the current font, so it reaches ResetFont, which
            ' assigns the system menu font back through this setter; that inner call passes a real
            ' font, so it stops after one level.
            If m_font.Equals(Value) = False Then
                If IsNothing(Value) Then
                    ResetFont()
                Else
                    m_font = Value
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' The designer finds ShouldSerializeFont and ResetFont by name, so both must keep these names
    ''' to decide whether Font is written to designer code and to support Reset.
    ''' </summary>
    Private Function ShouldSerializeFont() As Boolean
        Return m_font.Equals(SystemInformation.MenuFont) = False
    End Function

    Private Sub ResetFont()
        Me.Font = SystemInformation.MenuFont
    End Sub

    <Category("Appearance"), DefaultValue(GetType(Color), "Control"), _
    Description("The Color behind the Image.")> _
    Public Property SideBarColor() As Color
        Get
            Return m_SideColor
        End Get
        Set(ByVal Value As Color)
            m_SideColor = Value
        End Set
    End Property

    <Description("The Highlight Color."), Category("Appearance")>
    Public Property HiliteColor() As Color
        Get
            Return m_HiliteColor
        End Get
        Set(ByVal Value As Color)
            m_HiliteColor = Value
        End Set
    End Property

    ''' <summary>
    ''' The themed default is read from the system at run time, so no DefaultValue attribute can
    ''' hold it; this check, ResetHiliteColor and the constructor must derive the same color.
    ''' </summary>
    Private Function ShouldSerializeHiliteColor() As Boolean
        If Environment.OSVersion.Version >= New Version(5, 1) Then
            If IsAppThemed() Then
                Dim clrTmp As Color = Color.FromArgb(GetSysColor(ODMenuItem.COLOR_MENUHILIGHT))
                Dim clrDefault = Color.FromArgb(255, clrTmp.B, clrTmp.G, clrTmp.R)
                Return (m_HiliteColor.Equals(clrDefault) = False)
            Else
                Return (m_HiliteColor.Equals(SystemColors.Highlight) = False)
            End If
        Else
            Return (m_HiliteColor.Equals(SystemColors.Highlight) = False)
        End If
    End Function

    Private Sub ResetHiliteColor()
        Dim clrDefault As Color = SystemColors.Highlight
        'For WinXP, get different Highlight Color
        If Environment.OSVersion.Version >= New Version(5, 1) Then
            If IsAppThemed() Then
                Dim clrTmp As Color = Color.FromArgb(GetSysColor(ODMenuItem.COLOR_MENUHILIGHT))
                clrDefault = Color.FromArgb(255, clrTmp.B, clrTmp.G, clrTmp.R)
            End If
        End If
        m_HiliteColor = clrDefault
    End Sub

    <Category("Appearance"), DefaultValue(GetType(Color), "ControlDark"), _
    Description("The Highlight Border Color.")> _
    Public Property HiliteBorderColor() As Color
        Get
            Return m_HiliteBorderColor
        End Get
        Set(ByVal Value As Color)
            m_HiliteBorderColor = Value
        End Set
    End Property

    <Category("Appearance"), DefaultValue(GetType(Color), "Menu"), _
    Description("The Background Color of the MenuItem.")> _
    Public Overloads Property BackColor() As Color
        Get
            Return m_BackColor
        End Get
        Set(ByVal Value As Color)
            m_BackColor = Value
        End Set
    End Property

    <Category("Appearance"), DefaultValue(GetType(Color), "MenuText"), _
    Description("The Text Color of the MenuItem.")> _
    Public Overloads Property ForeColor() As Color
        Get
            Return m_ForeColor
        End Get
        Set(ByVal Value As Color)
            m_ForeColor = Value
        End Set
    End Property

    'Used to detect if a MenuItem is on a MainMenu or ContextMenu
    Private ReadOnly Property WindowMenu() As Boolean
        Get
            ' Only items whose direct parent is the MainMenu count; items in a main-menu dropdown
            ' have a MenuItem parent and are drawn as popup items.
            Return (TypeOf MyBase.Parent Is MainMenu)
        End Get
    End Property

    'Returns true if the RightToLeft property of the parent contextmenu or 
    'mainmenu is not set to No
    Private ReadOnly Property RTLMenu() As Boolean
        Get
            ' A context menu takes precedence; otherwise the main menu's setting decides. Windows
            ' resolves Inherit to the control's setting; Mono returns Inherit itself, which is not Yes.
            If IsNothing(MyBase.GetContextMenu) Then
                Return MyBase.GetMainMenu.RightToLeft = RightToLeft.Yes
            Else
                Return Me.GetContextMenu.RightToLeft = RightToLeft.Yes
            End If
        End Get
    End Property

    'Width and Height of this MenuItem
    <Browsable(False)> _
    Public ReadOnly Property Width() As Integer
        Get
            Return w
        End Get
    End Property

    <Browsable(False)> _
    Public ReadOnly Property Height() As Integer
        Get
            Return h
        End Get
    End Property

    'OnMeasureItem Override
    Protected Overrides Sub OnMeasureItem(ByVal e As MeasureItemEventArgs)
        'let our base processing happen
        MyBase.OnMeasureItem(e)

        'Save Value for Current Drawing Context
        m_RTLMenu = RTLMenu

        'Declare Local Vars
        Dim sf As New StringFormat
        Dim size As SizeF
        Dim str As String

        'Prepare String Format
        sf.HotkeyPrefix = HotkeyPrefix.Hide

        'Get our menuitem's text with the shortcut
        'The separator between text and shortcut is measured as two spaces
        str = JoinItemText().Replace(Chr(2), "  ")

        'handle separator bar
        If str = "-" Then
            ' Separators are 3 pixels high; OnDrawItem draws their line inside this height.
            e.ItemHeight = 3
        Else
            'get values for menu height and width
            e.ItemHeight = CInt(e.Graphics.MeasureString(str, m_font, size, sf).Height)

            'minimum menu height
            If e.ItemHeight < 22 Then e.ItemHeight = 22

            'set width values
            e.ItemWidth = CInt(e.Graphics.MeasureString(str, m_font, size, sf).Width) + 2
            ' Popup items reserve room for the 24-pixel side bar and the text margins used by
            ' DrawText; main-menu items have no side bar.
            If Me.WindowMenu = False Then e.ItemWidth += 44
        End If

        'set values
        h = e.ItemHeight
        w = e.ItemWidth
        sf.Dispose()
    End Sub

    'Draw the Item
    Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
        'let our base processing happen
        MyBase.OnDrawItem(e)
        ' Mono still draws a hidden item, in a row of no height, over the next one; Windows does not.
        If Not Me.Visible Then Exit Sub

        'temp var used to draw shadow
        Dim iconShadow As Pen = SystemPens.GrayText

        'We always need to draw our background
        ClearBackGround(e)

        'Paint main menu 
        If Me.WindowMenu Then
            'Draw Hilite
            DrawHiLite(e)

            'Draw Text
            DrawText(e)

            'separator
        ElseIf Me.Text = "-" Then
            'Draw Sidebar
            DrawSideBar(e)

            'create bounds
            Dim newBounds As Rectangle = New Rectangle( _
                e.Bounds.X, e.Bounds.Y + 1, e.Bounds.Width - 24 - 8, e.Bounds.Height - 3)

            'adjust bounds for RTL
            If m_RTLMenu = False Then
                ' Left-to-right, the line starts after the side bar and an 8-pixel gap (24 + 8 =
                ' 32); right-to-left, the side bar is on the right and the width already stops 32
                ' pixels short.
                newBounds.Offset(24 + 8, 0)
            End If

            ' When the item gets the 3-pixel height from OnMeasureItem, newBounds has height 0, so
            ' this line from (X, Y) to (Right, Bottom) is horizontal, one pixel below the item
            ' top.
            If m_Style = IconStyle.IconShadow Then
                'draw line
                e.Graphics.DrawLine(iconShadow, newBounds.X, newBounds.Y, newBounds.Right, newBounds.Bottom)

                'IconBox style
            Else
                'modify bounds
                newBounds.Inflate(8 - 2, 0)

                'draw line
                e.Graphics.DrawLine(SystemPens.ControlDark, newBounds.X, _
                    newBounds.Y, newBounds.Right, newBounds.Y)
                ' Together with the dark line above, this light line one pixel lower gives an
                ' etched separator, 6 pixels longer at each end than the IconShadow line.
                e.Graphics.DrawLine(SystemPens.ControlLightLight, newBounds.X, newBounds.Y + 1, _
                    newBounds.Right, newBounds.Y + 1)
            End If

            'non main menu drawing
        Else
            'Draw Sidebar
            DrawSideBar(e)

            'Draw Hilite
            DrawHiLite(e)

            'Draw Text
            DrawText(e)

            'Draw Image
            DrawSideImage(e)

        End If
    End Sub

    Private Sub ClearBackGround(ByVal e As DrawItemEventArgs)
        Dim myBackBrush As Brush = New SolidBrush(m_BackColor)
        'create text bounds
        Dim myBounds As Rectangle = New Rectangle(e.Bounds.X + 24, e.Bounds.Y, _
            e.Bounds.Width - 24, e.Bounds.Height)

        'redraw bounds for window menu
        If Me.WindowMenu Then
            ' Main-menu items have no side bar, so the full width is filled with the bar color.
            myBackBrush.Dispose()
            myBackBrush = New SolidBrush(m_BarColor)
            myBounds.X -= 24
            myBounds.Width += 24
        End If

        'adjust bounds for RTL
        If m_RTLMenu = True And Me.WindowMenu = False Then
            ' In RTL the side bar is on the right, so the fill moves left: with X 0 and width 100
            ' it covers 24 to 100 left-to-right and 0 to 76 right-to-left.
            myBounds.Offset(-24, 0)
        End If
        'Draw the Rectangle
        e.Graphics.FillRectangle(myBackBrush, myBounds)
        myBackBrush.Dispose()
    End Sub

    'Draw the Side Bar of this Item
    Private Sub DrawSideBar(ByVal e As DrawItemEventArgs)
        Dim myBrush As Brush = New SolidBrush(m_SideColor)
        'Draw the Side bar
        Dim sideBar As Rectangle = New Rectangle(e.Bounds.Left, e.Bounds.Y, 24, e.Bounds.Height)
        ' In RTL the 24-pixel bar moves to the right edge.
        If m_RTLMenu Then sideBar.Offset(e.Bounds.Width - 24, 0)
        e.Graphics.FillRectangle(myBrush, sideBar)
        myBrush.Dispose()
    End Sub

    'Draw the Background and Border of th highlight area
    Private Sub DrawHiLite(ByVal e As DrawItemEventArgs)
        Dim myBrush As Brush = New SolidBrush(m_HiliteColor)
        Dim myPen As Pen = New Pen(m_HiliteBorderColor)
        Dim myBounds As Rectangle = New Rectangle( _
        e.Bounds.X, e.Bounds.Y, e.Bounds.Width - 1, e.Bounds.Height - 1)

        'perform offset for IconBox
        If m_Style = IconStyle.IconBox Then
            ' For IconBox, the offset of 12 followed by Inflate(-12) moves only the near edge.
            ' With X 0 and width 100 the rectangle spans 24 to 99, clear of the side bar; in RTL
            ' the same pair keeps X at 0 and ends at 75, clear of the right-hand side bar.
            If m_RTLMenu Then
                myBounds.Offset(-8 - 4, 0)
            Else
                myBounds.Offset(8 + 4, 0)
            End If
            myBounds.Inflate(-8 - 4, 0)
        End If

        'we only draw hilite for selections that arent disabled
        If (e.State And DrawItemState.Disabled) = False Then
            'its either selected or coming to focus
            If (e.State And DrawItemState.Selected) <> 0 _
            Or (e.State And DrawItemState.HotLight) <> 0 Then
                e.Graphics.FillRectangle(myBrush, myBounds)
                e.Graphics.DrawRectangle(myPen, myBounds)
            End If
        End If
        myBrush.Dispose()
        myPen.Dispose()
    End Sub

    'Draw the Side Image of the MenuItem
    Private Sub DrawSideImage(ByVal e As DrawItemEventArgs)
        If m_Image Is Nothing = False Then 'Only draw the image if it exists
            ' The image is always scaled to 16 by 16; at the 22-pixel minimum height its top sits
            ' at Y + 11 - 8 = Y + 3, 3 pixels from each edge.
            Dim myBitMap As New Bitmap(m_Image, 16, 16)
            'draw bitmap shadow
            Dim iconShadow As Bitmap    'hold temp results

            'Create bounds for our Icon, 4 from left, centered vertically
            Dim Bounds As Rectangle = New Rectangle( _
            e.Bounds.X + 4, e.Bounds.Y + (e.Bounds.Height \ 2) - 8, 16, 16)
            Dim cTemp As Color

            'Set transparency to bottom left pixel
            'This lets us use a different color
            'image as background color
            cTemp = myBitMap.GetPixel(0, 15)
            ' The bottom-left pixel of the scaled copy is taken as the background; every pixel of
            ' that exact color becomes transparent.
            myBitMap.MakeTransparent(cTemp)

            'Offset bounds if RTL menu
            If m_RTLMenu Then Bounds.Offset(e.Bounds.Width - 24, 0)

            'If this MenuItem is disabled, draw disabled version of the image
            If (e.State And DrawItemState.Disabled) Then
                ControlPaint.DrawImageDisabled(e.Graphics, myBitMap, _
                        Bounds.X, Bounds.Y, SystemColors.GrayText)

                'enabled
            Else
                'Check to see if this item is selected, if so, draw shadow
                If (e.State And DrawItemState.Selected) Then

                    'only manipulate bitmap for IconShadow style
                    If m_Style = IconStyle.IconShadow Then
                        'create a shadow copy of icon
                        iconShadow = New Bitmap(myBitMap)

                        'change all non-transparent pixels to shadow color
                        'scan every pixel of the bitmap
                        For iX As Integer = 0 To 15
                            ' Builds a solid ControlDarkDark silhouette. It is drawn 1 pixel
                            ' down-right while the icon shifts 1 pixel up-left, so the icon looks
                            ' lifted 2 pixels; checked items skip the shadow and draw in place.
                            For iY As Integer = 0 To 15
                                cTemp = iconShadow.GetPixel(iX, iY)

                                'if non-transparent then set to shadow color
                                If cTemp.A > 32 Then
                                    ' Pixels cleared by MakeTransparent have alpha 0 and stay
                                    ' clear; faint pixels at 32 or below are also left as they
                                    ' are.
                                    iconShadow.SetPixel(iX, iY, SystemColors.ControlDarkDark)
                                End If
                            Next
                        Next

                        'draw the shadow only if the item is not checked
                        If (e.State And DrawItemState.Checked) = 0 Then
                            'holds offset of shadow
                            Dim iconBounds As Rectangle = Bounds

                            'offset the cords for icon shadow
                            iconBounds.Offset(1, 1)

                            'draw the shadow
                            e.Graphics.DrawImage(iconShadow, _
                                iconBounds, 0, 0, 16, 16, GraphicsUnit.Pixel)

                            'now restore image bounds
                            Bounds.Offset(-1, -1)
                        End If

                        'draw the image
                        e.Graphics.DrawImage(myBitMap, Bounds, 0, 0, 16, 16, GraphicsUnit.Pixel)

                        'note dispose
                        iconShadow.Dispose()

                        'draw IconBox style border
                    Else
                        'increase the size of bounds
                        Dim rc3D As Rectangle = Bounds
                        ' 16 + 2 × 3 = 22 pixels, the same as the minimum item height set in
                        ' OnMeasureItem, so the border fits the row.
                        rc3D.Inflate(3, 3)

                        'Draw 3D border
                        ControlPaint.DrawBorder3D(e.Graphics, rc3D, Border3DStyle.RaisedInner)

                        'draw the image
                        e.Graphics.DrawImage(myBitMap, Bounds, 0, 0, 16, 16, GraphicsUnit.Pixel)
                    End If

                Else

                    'not highlited, just draw image
                    e.Graphics.DrawImage(myBitMap, Bounds, 0, 0, 16, 16, GraphicsUnit.Pixel)
                End If
            End If
            'bitmap no longer needed
            myBitMap.Dispose()
        End If
    End Sub

    'Draw the text of the MenuItem
    Private Sub DrawText(ByVal e As DrawItemEventArgs)
        ' Text starts after the 24-pixel side bar plus an 8-pixel gap; the width is cut by 48 so a
        ' right-aligned shortcut stays clear of the right edge.
        Dim rc As RectangleF = New RectangleF( _
            e.Bounds.X + 24 + 8, _
                e.Bounds.Top, _
                    e.Bounds.Width - 24 - 24, _
                        e.Bounds.Height)

        Dim sf As StringFormat
        ' Split gives one element without a shortcut and two with one, which the UBound check
        ' below relies on.
        Dim sText As String()
        Dim myBrush As Brush = New SolidBrush(m_ForeColor)

        'Get our menuitem's Text
        'Splits the text from the shortcut
        sText = Split(JoinItemText(), Chr(2))

        'Create our new StringFormat without wrapping
        sf = New StringFormat(StringFormatFlags.NoWrap)
        sf.LineAlignment = StringAlignment.Center
        ' Show underlines the mnemonic and drops the ampersand, matching the Hide used when
        ' measuring, where the ampersand takes no width.
        sf.HotkeyPrefix = HotkeyPrefix.Show

        'If we are drawing our main menu
        If Me.WindowMenu Then
            rc = New RectangleF( _
            e.Bounds.X + 8, e.Bounds.Y, e.Bounds.Width - 8, e.Bounds.Height)
        End If

        'adjust bounds for RTL
        If Me.m_RTLMenu Then
            If Me.WindowMenu Then
                rc.Offset(-8, 0)
            Else
                rc.Offset(-10, 0)
            End If
        End If

        'change forecolor if selected or coming to focus
        If (e.State And DrawItemState.Selected) <> 0 _
        Or (e.State And DrawItemState.HotLight) <> 0 Then
            myBrush.Dispose()
            myBrush = New SolidBrush(SystemColors.HighlightText)
        End If

        'change FORECOLOR when menu item is disabled
        If (e.State And DrawItemState.Disabled) Then
            ' Checked after the selection test, so a disabled item is gray even while selected.
            myBrush.Dispose()
            myBrush = New SolidBrush(SystemColors.GrayText)
        End If

        'adjust TAB for RTL
        If m_RTLMenu Then sf.Alignment = StringAlignment.Far

        'Draw our main Text Area
        e.Graphics.DrawString(sText(0), Me.m_font, myBrush, rc, sf)

        'If we have two parts to the text, draw the second part also
        If UBound(sText) = 1 Then
            ' The shortcut goes to the side opposite the text: right in left-to-right menus, left
            ' in RTL ones.
            sf.Alignment = StringAlignment.Far
            If Me.m_RTLMenu Then
                sf.Alignment = StringAlignment.Near
            End If
            e.Graphics.DrawString(sText(1), Me.m_font, myBrush, rc, sf)
        End If

        'Dispose of our objects
        myBrush.Dispose()
        sf.Dispose()
        Erase sText
    End Sub

    'Return the MenuItems Text with Shortcut appended
    Private Function JoinItemText() As String
        Dim str As String = Me.Text
        'append Shortcut value into menu's Text
        If Me.ShowShortcut And (Shortcut <> Shortcut.None) Then
            Dim sc As Keys = MyBase.Shortcut
            ' Chr(2) separates text from shortcut for DrawText and OnMeasureItem, so the menu text
            ' itself must not contain Chr(2). The appended shortcut reads like "Ctrl+S".
            str += Chr(2) & TypeDescriptor.GetConverter(GetType(Keys)).ConvertToString(sc)
        End If
        Return str
    End Function

    'Icon Style Enum
    Public Enum IconStyle
        IconShadow
        IconBox
    End Enum
End Class
End Namespace
