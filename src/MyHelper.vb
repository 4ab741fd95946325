' Gives Windows Forms a shared look. InitThisForm sets the form's colour and font, hooks a
' vertical gradient painter to the form or its MDI client area, and pushes the font down the
' control tree. It then calls InitButtons, which restyles every button and makes plain containers
' transparent. PaintButton draws each button; BtnMouseMove and BtnMouseLeave swap which of two
' Paint handlers is attached, so the same painter draws a hover or a normal look. Smaller helpers
' walk control trees, list open forms, locate a sender in an array, draw an oval, and open mail or
' web links through the desktop.
Option Explicit On

Imports System.Drawing.Drawing2D

Public Class MyHelper

    Public Const C_RMA_Home As String = "http://www.vendor.example/"
    Public Const C_RMA_Mail As String = "software@vendor.example"

    Private Shared ReadOnly C_BtnColor_Enabled As Color = Color.Black
    Private Shared ReadOnly C_BtnColor_Disabled As Color = Color.Silver
    Private Shared ReadOnly C_BtnColor_Border As Color = Color.DarkGray
    Private Shared ReadOnly C_BtnColor_3DBorder_MouseLeave As Color = Color.White
    Private Shared ReadOnly C_BtnColor_3DBorder_MouseMove As Color = Color.Silver
    ''' <summary>
    ''' PaintButton uses only the colour of these two system brushes, as the starting colour of its
    ''' hover and normal gradients.
    ''' </summary>
    Private Shared ReadOnly C_BtnFill_MouseLeave As Brush = System.Drawing.SystemBrushes.GradientInactiveCaption
    Private Shared ReadOnly C_BtnFill_MouseMove As Brush = System.Drawing.SystemBrushes.GradientActiveCaption


    ''' <summary>
    ''' gibt das gewünschte Zeichen als Bytewert zurück
    ''' </summary>
    Public Shared Function AscB(ByVal value As Char) As Byte
        ' Convert.ToByte throws OverflowException for a character code above 255; for example, 'A'
        ' gives 65.
        Return Convert.ToByte(value)
    End Function

    ''' <summary>
    ''' Always returns False, because the result is set at the start and never changed. Each call
    ''' attaches another set of Paint and ResizeEnd handlers.
    ''' </summary>
    Friend Shared Function InitThisForm(ByVal frm As Form, Optional bGradientInverted As Boolean = False) As Boolean
        InitThisForm = False
        ' This is the same colour that PaintGradient starts from at the top and that
        ' PaintGradient_Invert ends with at the bottom.
        frm.BackColor = System.Drawing.Color.FromArgb(255, 255, 233, 187)
        frm.Font = New Font("Arial", 9)

        If bGradientInverted Then
            AddHandler frm.Paint, AddressOf MyHelper.PaintGradient_Invert
        Else
            AddHandler frm.Paint, AddressOf MyHelper.PaintGradient
        End If

        ' The gradient is scaled to the whole client rectangle, so after a resize the form is
        ' repainted in full instead of keeping areas painted at the old scale.
        AddHandler frm.ResizeEnd, AddressOf MyHelper.FormResizing

        ' With auto-scaling off, the font changes made here do not rescale the layout of the form
        ' and its controls.
        frm.AutoScaleMode = AutoScaleMode.None

        Dim c As Control
        For Each c In frm.Controls
            ' An MDI parent's visible background is its MdiClient, so the gradient is attached
            ' there as well. The loop then stops, so neither the MdiClient nor any later control
            ' in the collection gets the font update.
            If TypeOf (c) Is MdiClient Then
                If bGradientInverted Then
                    AddHandler c.Paint, AddressOf MyHelper.PaintGradient_Invert
                Else
                    AddHandler c.Paint, AddressOf MyHelper.PaintGradient
                End If
                Exit For
            End If

            UpdateControlFont(c, frm)
        Next

        ' InitButtons walks the whole control tree on its own, so it also reaches controls that
        ' the font loop skipped.
        InitButtons(frm)

    End Function


    Private Shared Sub UpdateControlFont(ByVal ctrl As Control, ByVal frmParent As Form)
        If ctrl Is Nothing Then Exit Sub

        ' Name and size come from the form, and the style comes from the control. For example, a
        ' bold 12-point label on an Arial 9 form becomes bold Arial 9.
        Dim myFontSize As Single = frmParent.Font.Size
        Dim myFontStyle As FontStyle = ctrl.Font.Style
        Dim myFontName As String = frmParent.Font.Name

        ' Controls in a Courier font are left unchanged, and so are their children, because the
        ' recursion below is skipped as well.
        If ctrl.Font.Name.ToLower.StartsWith("courier") Then Exit Sub

        ' GetType Is compares exact types, so a class derived from StatusStrip, MenuStrip or
        ' ListView keeps the form's font instead of Arial 9.
        If ctrl.GetType Is GetType(StatusStrip) Then
            myFontName = "Arial"
            myFontSize = 9
        ElseIf ctrl.GetType Is GetType(MenuStrip) Then
            myFontName = "Arial"
            myFontSize = 9
        ElseIf ctrl.GetType Is GetType(ListView) Then
            myFontName = "Arial"
            myFontSize = 9
        End If

        ctrl.Font = New Font(myFontName, myFontSize, myFontStyle)

        Dim c As Control
        For Each c In ctrl.Controls
            UpdateControlFont(c, frmParent)
        Next

    End Sub

    Private Shared Sub FormResizing(ByVal sender As Object, ByVal e As EventArgs)
        Dim frm As Form = CType(sender, Form)
        frm.Refresh()
    End Sub

    Public Shared Sub PaintGradient(ByVal frm As Control, ByVal e As PaintEventArgs)
        If frm Is Nothing Then Return
        If e Is Nothing Then Return
        If e.Graphics Is Nothing Then Return
        ' LinearGradientBrush cannot be built from an empty rectangle, so painting stops here, for
        ' example while the window is minimized.
        If frm.ClientRectangle.Width = 0 OrElse frm.ClientRectangle.Height = 0 Then Return

        Dim colFrom As Color = Color.FromArgb(255, 255, 233, 187)
        Dim colTo As Color = Color.White

        Using linBrush As New Drawing2D.LinearGradientBrush( _
            frm.ClientRectangle, _
            colFrom, _
            colTo, _
            LinearGradientMode.Vertical)
            ' The brush spans the whole client area but only the invalidated clip is filled, so
            ' partial repaints line up with the rest of the gradient.
            e.Graphics.FillRectangle(linBrush, e.ClipRectangle)
        End Using

    End Sub

    Public Shared Sub PaintGradient_Invert(ByVal ctrl As Control, ByVal e As PaintEventArgs)
        If ctrl Is Nothing Then Return
        If e Is Nothing Then Return
        If e.Graphics Is Nothing Then Return
        If ctrl.ClientRectangle.Width = 0 OrElse ctrl.ClientRectangle.Height = 0 Then Return

        ' Same as PaintGradient with the colours swapped: white at the top and the form colour at
        ' the bottom.
        Dim colFrom As Color = Color.White
        Dim colTo As Color = Color.FromArgb(255, 255, 233, 187)

        Using linBrush As New Drawing2D.LinearGradientBrush( _
            ctrl.ClientRectangle, _
            colFrom, _
            colTo, _
            LinearGradientMode.Vertical)
            e.Graphics.FillRectangle(linBrush, e.ClipRectangle)
        End Using

    End Sub

    Public Shared Function FindAllControls(ByVal list As List(Of Control), ByVal parent As Control) As List(Of Control)
        ' Depth-first, with each parent added before its children. Returns the same list it was
        ' given with the tree appended; a Nothing parent adds nothing.
        If parent Is Nothing Then Return list
        list.Add(parent)
        Dim ctrlChild As Control
        For Each ctrlChild In parent.Controls
            FindAllControls(list, ctrlChild)
        Next
        Return list
    End Function

    ''' <summary>
    ''' Meant for a TabControl's Selecting event. Sender is accessed late-bound, so it must expose
    ''' SelectedTab, and the selection is cancelled whenever that tab is disabled.
    ''' </summary>
    Public Shared Sub CheckSelectedTab(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs)
        ' 20110819
        ' Diese Routine sorgt dafür, dass disabled-Tabs 'weggeklickt' werden
        If CBool(sender.SelectedTab.Enabled) Then
            e.Cancel = False
        Else
            e.Cancel = True
        End If
    End Sub

    Public Shared Function GetOpenForms() As List(Of Form)
        ' Copies Application.OpenForms into a new list, so callers can close forms while looping
        ' over the copy; a For Each over the live collection would fail once it changed.
        Dim list As List(Of Form) = New List(Of Form)()
        Dim frm As Form
        For Each frm In Application.OpenForms
            list.Add(frm)
        Next
        Return list
    End Function

    Public Shared Function GetIndexOfSender(ByVal pArray() As Object, ByVal sender As Object) As Short
        Dim i As Short
        For i = 0 To pArray.Length - 1
            ' Compares references with Is, not Equals, and returns the first match. An empty array
            ' or no match gives -1.
            If pArray(i) Is sender Then
                Return i
            End If
        Next
        Return -1
    End Function

    Public Shared Sub PaintOvalShape(ByVal ctrlParent As Control, ByVal colBackground As Color)
        Dim w, h As Short
        ' Insets the oval by one pixel on every side, so the 1.5-pixel outline stays inside the
        ' control. For example, a 50x30 control gets an ellipse at (1,1) sized 48x28.
        w = (ctrlParent.Width - 2)
        h = (ctrlParent.Height - 2)
        Dim left As Integer = 1
        Dim top As Integer = 1

        Dim objBrush As SolidBrush = New SolidBrush(colBackground)
        Dim objOval As Pen

        ' Drawn through CreateGraphics rather than in a Paint event, so the oval lasts only until
        ' the control next repaints.
        Using g As Graphics = ctrlParent.CreateGraphics
            g.FillEllipse(objBrush, left, top, w, h)
        End Using
        objOval = New Pen(Color.Black, 1.5F)
        Using g As Graphics = ctrlParent.CreateGraphics
            g.DrawEllipse(objOval, left, top, w, h)
        End Using
        objBrush.Dispose()
        objOval.Dispose()
    End Sub


#Region "PaintButton"

    Private Shared Sub InitButtons(ByVal frm As Form)
        If frm Is Nothing Then Return

        Dim arCtrl As New List(Of Control)
        ' Collects the form itself and every nested control, so buttons and containers at any
        ' depth are reached.
        FindAllControls(arCtrl, frm)

        Dim ctrl As Control
        For Each ctrl In arCtrl
            If TypeOf ctrl Is Button Then
                InitButton(CType(ctrl, Button))
            End If
            If TypeOf ctrl Is GroupBox OrElse _
                TypeOf ctrl Is Label OrElse _
                TypeOf ctrl Is CheckBox OrElse _
                TypeOf ctrl Is RadioButton OrElse _
                TypeOf ctrl Is TabControl OrElse _
                TypeOf ctrl Is TabPage OrElse _
                TypeOf ctrl Is Panel Then
                ' Only controls still on the default Control colour become transparent, which lets
                ' the form's gradient show through; explicitly set colours are kept.
                If ctrl.BackColor = SystemColors.Control Then
                    ctrl.BackColor = Color.Transparent
                End If
            End If
            ' TabControls become transparent regardless of their current colour.
            If TypeOf ctrl Is TabControl Then
                ctrl.BackColor = Color.Transparent
            End If
        Next
    End Sub

    Private Shared Sub InitButton(ByVal btn As Button)
        If btn Is Nothing Then Return

        ' This is always True, so every button gets the flat, one-pixel dark-gray border.
        Dim bStyleFlat As Boolean = True

        btn.BackColor = Color.White
        If bStyleFlat Then
            btn.FlatStyle = FlatStyle.Flat
            btn.FlatAppearance.BorderColor = C_BtnColor_Border
            btn.FlatAppearance.BorderSize = 1
        End If
        btn.BackgroundImageLayout = ImageLayout.Stretch

        AddHandler btn.MouseLeave, AddressOf MyHelper.BtnMouseLeave
        AddHandler btn.MouseMove, AddressOf MyHelper.BtnMouseMove
        ' The button starts with the normal painter; BtnMouseMove and BtnMouseLeave later swap in
        ' the hover painter and back.
        AddHandler btn.Paint, AddressOf MyHelper.BtnPaint
    End Sub

    Private Shared Sub BtnPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        PaintButton(CType(sender, Button), e.Graphics, CType(sender, Button).ClientRectangle, False)
    End Sub

    ''' <summary>
    ''' Never attached by InitButton. BtnMouseMove adds it in place of BtnPaint while the pointer is
    ''' over the button.
    ''' </summary>
    Private Shared Sub BtnPaint_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        PaintButton(CType(sender, Button), e.Graphics, CType(sender, Button).ClientRectangle, True)
    End Sub

    Private Shared Sub PaintButton(ByVal btn As Button, ByVal graphics As Graphics, ByVal rect As Rectangle, ByVal bMouseOver As Boolean)

        ' After the two-pixel inset below, a button narrower than 4 pixels would be empty.
        If rect.Height < 4 OrElse rect.Width < 4 Then Return
        ' Clearing to silver leaves a two-pixel silver frame around the inset area drawn next.
        graphics.Clear(Color.Silver)

        ' For example, a 100x30 client rectangle becomes a rectangle at (2,2) sized 96x26.
        rect.Inflate(-2, -2)

        Dim frontCol As Color = Color.White
        ' The system brushes are solid, so their colour is read directly.
        Dim backCol As Color = If(bMouseOver, _
                                  CType(C_BtnFill_MouseMove, SolidBrush).Color, _
                                  CType(C_BtnFill_MouseLeave, SolidBrush).Color)

        ' A button exactly 4 pixels wide or high leaves a zero-size rectangle here, so the fill is
        ' skipped. The normal look runs from white to the inactive-caption colour, and hover runs
        ' from the active-caption colour to white, both along the back diagonal.
        If rect.Height > 0 AndAlso rect.Width > 0 Then
            If bMouseOver Then
                ' draw a linear gradient inside the rectangle
                Using linBrush As New LinearGradientBrush(rect, backCol, frontCol, LinearGradientMode.BackwardDiagonal)
                    graphics.FillRectangle(linBrush, rect)
                End Using
            Else
                ' draw a linear gradient inside the rectangle
                Using linBrush As New LinearGradientBrush(rect, frontCol, backCol, LinearGradientMode.BackwardDiagonal)
                    graphics.FillRectangle(linBrush, rect)
                End Using
            End If
        End If

        ' Prepara pen to draw border
        Dim borderPen As Pen = Nothing
        ' The border is Silver while hovered; otherwise it is DimGray if the button has focus and
        ' White if not.
        If btn.Focused Then
            borderPen = New Pen(If(bMouseOver, _
                                   C_BtnColor_3DBorder_MouseMove, _
                                   Color.DimGray), 1.0F)
        Else
            borderPen = New Pen(If(bMouseOver, _
                                   C_BtnColor_3DBorder_MouseMove, _
                                   C_BtnColor_3DBorder_MouseLeave), 1.0F)
        End If
        ' Draw border
        graphics.DrawRectangle(borderPen, rect)
        borderPen.Dispose()

        ' Get client are of button pushing slightly to the right
        ' to make room for the image
        Dim r As Rectangle = rect

        ' If we have an image, draw it
        If btn.Image IsNot Nothing Then
            Dim pad As Integer = 4
            ' The image goes in a square whose side is the inset height less twice the padding.
            ' For example, 26-8 gives 18x18 at (4,4), and the text rectangle then starts at x=22
            ' and narrows from 96 to 74 pixels.
            Dim imageRect As Rectangle = New Rectangle(pad, pad, _
                rect.Height - (pad * 2), rect.Height - (pad * 2))

            ' shift the button's text rectangle by image width
            r.X = imageRect.X + imageRect.Width
            r.Width -= r.X

            ' determine image area
            If btn.Text = "" Then ' center image if the button's text is empty
                ' With no text, the image area becomes the whole button, e.g. 100x30, before the
                ' shrink loop below.
                imageRect = New Rectangle(0, 0, btn.Size.Width, btn.Size.Height)
            End If

            Dim icnt As Short
            ' Each step shrinks the area by 2 pixels: up to five steps while the height exceeds
            ' 16, then up to five more while it exceeds 24. An 18x18 area ends at 16x16, and a
            ' 100x30 area ends at 90x20 because 20 is not above 24.
            For icnt = 1 To 10
                If icnt < 6 And imageRect.Height > 16 Then imageRect.Inflate(-1, -1)
                If icnt > 5 And imageRect.Height > 24 Then imageRect.Inflate(-1, -1)
            Next icnt

            ' prepare image, making it translucent when
            ' the button is disabled
            Dim attr As New System.Drawing.Imaging.ImageAttributes
            Dim clrMx As New System.Drawing.Imaging.ColorMatrix
            ' Matrix33 scales alpha in an otherwise identity matrix, so a disabled button's image
            ' is drawn at 40% opacity.
            clrMx.Matrix33 = If(btn.Enabled, 1, 0.4)
            attr.SetColorMatrix(clrMx, System.Drawing.Imaging.ColorMatrixFlag.[Default], System.Drawing.Imaging.ColorAdjustType.Bitmap)
            ' draw image
            graphics.DrawImage(btn.Image, imageRect, _
                0, 0, btn.Image.Width, btn.Image.Height, _
                GraphicsUnit.Pixel, attr)
            attr.Dispose()
        End If

        ' Prepare color for entering text

        Dim clrText As Color = If(btn.Enabled, C_BtnColor_Enabled, C_BtnColor_Disabled)

        ' Draw text
        TextRenderer.DrawText(graphics, _
                              btn.Text, btn.Font, _
                              r, clrText)

    End Sub

    Friend Shared Sub BtnMouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        Dim btn As Button = CType(sender, Button)
        Cursor.Current = Cursors.Default
        ' Removing before adding keeps exactly one Paint handler attached however often these
        ' events fire, because removing a handler that is not attached does nothing. This Sub does
        ' not invalidate, so the new look appears on the button's next repaint.
        RemoveHandler btn.Paint, AddressOf MyHelper.BtnPaint_MouseMove
        RemoveHandler btn.Paint, AddressOf MyHelper.BtnPaint
        AddHandler btn.Paint, AddressOf MyHelper.BtnPaint
    End Sub

    Friend Shared Sub BtnMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim btn As Button = CType(sender, Button)
        ' MouseMove fires on every pointer move over the button, so this swap repeats many times.
        ' The removals keep duplicate handlers from stacking up.
        Cursor.Current = Cursors.Hand
        RemoveHandler btn.Paint, AddressOf MyHelper.BtnPaint
        RemoveHandler btn.Paint, AddressOf MyHelper.BtnPaint_MouseMove
        AddHandler btn.Paint, AddressOf MyHelper.BtnPaint_MouseMove
    End Sub

#End Region


    Public Shared Sub OpenMail(ByVal sMailAdr As String)
        If String.IsNullOrEmpty(sMailAdr) Then
            Exit Sub
        End If
        Try
            ' Subject and body carry the entry assembly name, the Windows account name and the
            ' application version.
            Dim sapp As String = System.Reflection.Assembly.GetEntryAssembly.GetName.Name
            Dim suser As String = System.Security.Principal.WindowsIdentity.GetCurrent().Name
            Dim sver As String = My.Application.Info.Version.ToString
            Dim betreff As String = $"Programm '{sapp}', User '{suser}'"
            Dim inhalt As String = $"Programm: {sapp}{Environment.NewLine}User: {suser}{Environment.NewLine}Version: {sver}{Environment.NewLine}"

            Dim mailto As String = "mailto:" & sMailAdr & "?"
            mailto += "subject=" & betreff & "&"
            ' Only line breaks are percent-encoded, as %0d%0A; the address, subject and remaining
            ' text go into the mailto URI as they are.
            mailto += "body=" & inhalt.Replace(Environment.NewLine, "%0d%0A")
            OpenWithDesktop(mailto)
        Catch ex As Exception
            ' Any exception is shown in a message box instead of propagating to the caller.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Shared Sub VisitHomepage(ByVal sLinkAdr As String)
        If String.IsNullOrEmpty(sLinkAdr) Then
            Exit Sub
        End If
        Try
            OpenWithDesktop(sLinkAdr)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hands a document, URL or folder to the desktop: xdg-open under Unix, the shell otherwise.
    ''' </summary>
    Public Shared Sub OpenWithDesktop(ByVal sTarget As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' Wrapping the target in double quotes lets xdg-open receive it as a single argument
            ' even when it contains spaces.
            Process.Start("xdg-open", """" & sTarget & """")
        Else
            Process.Start(sTarget)
        End If
    End Sub

End Class
