' Stand-in for DevExpress: the text editors TextEdit, ButtonEdit, MemoEdit, DateEdit and
' CheckedComboBoxEdit, built on the WinForms TextBox (the buttons are child Buttons, the drop-downs
' a ToolStripDropDown holding a MonthCalendar or a CheckedListBox).
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    ''' <summary>A TextBox whose settings live in Properties. EditValue is the text, or a Decimal
    ''' (0 when blank) under a Numeric mask.</summary>
    Public Class TextEdit
        Inherits TextBox

        Private ReadOnly _properties As RepositoryItemTextEdit
        Private _lastGood As String = ""
        Private _lastValue As Object = ""
        Private _byCode As Boolean
        Private _reverting As Boolean
        Private _hasFocus As Boolean

        ''' <summary>Raised whenever EditValue changes, by typing or by code.</summary>
        Public Event EditValueChanged As EventHandler

        ''' <summary>Enter moves the focus to the next control.</summary>
        Public Property EnterMoveNextControl As Boolean

        Public Sub New()
            _properties = CreateProperties()
            AddHandler _properties.PropertiesChanged, Sub() ApplyProperties()
            AddHandler _properties.Appearance.Changed, Sub() ApplyProperties()
        End Sub

        Protected Overridable Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemTextEdit
        End Function

        Public ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return _properties
            End Get
        End Property

        Public Shadows Property [ReadOnly] As Boolean
            Get
                Return _properties.ReadOnly
            End Get
            Set(value As Boolean)
                _properties.ReadOnly = value
            End Set
        End Property

        ''' <summary>False for editors whose text is only set by picking (the checked combo).</summary>
        Protected Overridable ReadOnly Property TextEditable As Boolean
            Get
                Return True
            End Get
        End Property

        Private ReadOnly Property IsNumeric As Boolean
            Get
                Return _properties.Mask.MaskType = MaskType.Numeric
            End Get
        End Property

        Public Overridable Property EditValue As Object
            Get
                ' DevExpress keeps the object assigned to EditValue (an Integer stays an Integer)
                ' until the user edits the text. This stub always returns the text, or a Decimal
                ' under a Numeric mask, so a value read back can differ in type from the one set.
                If Not IsNumeric Then Return MyBase.Text
                Dim d As Decimal
                Decimal.TryParse(MyBase.Text, Globalization.NumberStyles.Number, Globalization.CultureInfo.CurrentCulture, d)
                Return d
            End Get
            Set(value As Object)
                If value Is Nothing OrElse IsDBNull(value) Then
                    Text = ""
                ElseIf IsNumeric AndAlso Not TypeOf value Is String Then
                    Text = Convert.ToDecimal(value).ToString(Globalization.CultureInfo.CurrentCulture)
                Else
                    Text = Convert.ToString(value)
                End If
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                SetTextByCode(value)
                If Not _hasFocus Then FormatNumber()
            End Set
        End Property

        Protected Sub SetTextByCode(value As String)
            _byCode = True
            Try
                MyBase.Text = value
            Finally
                _byCode = False
            End Try
        End Sub

        ''' <summary>Shows a numeric value in the mask's format ("n0", "n2") when the mask is also the display format.</summary>
        Private Sub FormatNumber()
            If Not IsNumeric OrElse Not _properties.Mask.UseMaskAsDisplayFormat OrElse MyBase.Text = "" Then Return
            Dim d As Decimal
            If Not Decimal.TryParse(MyBase.Text, Globalization.NumberStyles.Number, Globalization.CultureInfo.CurrentCulture, d) Then Return
            Dim shown = d.ToString(If(_properties.Mask.EditMask = "", "G", _properties.Mask.EditMask), Globalization.CultureInfo.CurrentCulture)
            If shown <> MyBase.Text Then SetTextByCode(shown)
        End Sub

        ''' <summary>Applies the settings to the TextBox; derived editors add their own.</summary>
        Protected Overridable Sub ApplyProperties()
            Dim p = _properties
            ' In DevExpress a MaxLength of 0 means no limit. Here 0 becomes the TextBox default of
            ' 32767 characters.
            MyBase.MaxLength = If(p.MaxLength > 0, p.MaxLength, 32767)
            MyBase.CharacterCasing = p.CharacterCasing
            MyBase.UseSystemPasswordChar = p.UseSystemPasswordChar
            MyBase.ReadOnly = p.ReadOnly OrElse Not TextEditable
            If Not Multiline Then AutoSize = p.AutoHeight
            Select Case p.Appearance.TextOptions.HAlignment
                Case HorzAlignment.Center : TextAlign = HorizontalAlignment.Center
                Case HorzAlignment.Far : TextAlign = HorizontalAlignment.Right
                Case Else : TextAlign = HorizontalAlignment.Left
            End Select
            ApplyColors()
            If Not _hasFocus Then FormatNumber()
        End Sub

        Private Sub ApplyColors()
            Dim p = _properties
            If p.Appearance.Font IsNot Nothing Then Font = p.Appearance.Font
            If p.Appearance.ForeColor.IsEmpty Then ResetForeColor() Else ForeColor = p.Appearance.ForeColor
            Dim back = p.Appearance.BackColor
            If MyBase.ReadOnly AndAlso Not p.AppearanceReadOnly.BackColor.IsEmpty Then back = p.AppearanceReadOnly.BackColor
            If _hasFocus AndAlso Not p.AppearanceFocused.BackColor.IsEmpty Then back = p.AppearanceFocused.BackColor
            If back.IsEmpty AndAlso Not TextEditable Then back = SystemColors.Window
            If back.IsEmpty Then ResetBackColor() Else BackColor = back
        End Sub

        Protected Overrides Sub OnEnter(e As EventArgs)
            _hasFocus = True
            ApplyColors()
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            _hasFocus = False
            ApplyColors()
            FormatNumber()
            MyBase.OnLeave(e)
        End Sub

        ''' <summary>Refuses a typed character that would leave text the mask can never accept.</summary>
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            ' A DevExpress mask also rewrites the text while it is typed. Here a keystroke is only
            ' let through or refused, and a numeric text is reformatted only by FormatNumber,
            ' which runs when the box is not focused.
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) OrElse MyBase.ReadOnly Then Return
            Dim ch = e.KeyChar
            If CharacterCasing = CharacterCasing.Upper Then ch = Char.ToUpper(ch)
            If CharacterCasing = CharacterCasing.Lower Then ch = Char.ToLower(ch)
            Dim start = Math.Min(SelectionStart, MyBase.Text.Length)
            Dim after = MyBase.Text.Remove(start, Math.Min(SelectionLength, MyBase.Text.Length - start)).Insert(start, ch)
            If Not _properties.IsTextAllowed(after) Then e.Handled = True
        End Sub

        ''' <summary>Also undoes pasted text the mask refuses, then reports the new value.</summary>
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If _reverting Then Return
            Dim now = MyBase.Text
            If Not _byCode AndAlso now.Length >= _lastGood.Length AndAlso Not _properties.IsTextAllowed(now) Then
                _reverting = True
                Try
                    Dim caret = Math.Max(0, SelectionStart - (now.Length - _lastGood.Length))
                    MyBase.Text = _lastGood
                    SelectionStart = Math.Min(caret, _lastGood.Length)
                Finally
                    _reverting = False
                End Try
                Return
            End If
            _lastGood = now
            MyBase.OnTextChanged(e)
            OnTextEdited()
        End Sub

        ''' <summary>Called after each change of the text; a plain editor's value is its text.</summary>
        Protected Overridable Sub OnTextEdited()
            NotifyEditValue()
        End Sub

        ''' <summary>Raises EditValueChanged when EditValue differs from the last value reported.</summary>
        Protected Sub NotifyEditValue()
            Dim v = EditValue
            If Object.Equals(v, _lastValue) OrElse (IsEmpty(v) AndAlso IsEmpty(_lastValue)) Then Return
            _lastValue = v
            If Not _properties.IsLoading Then RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Private Shared Function IsEmpty(v As Object) As Boolean
            Return v Is Nothing OrElse (TypeOf v Is String AndAlso CStr(v) = "")
        End Function

        Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
            If keyData = Keys.Enter AndAlso EnterMoveNextControl AndAlso Not Multiline Then
                Dim form = FindForm()
                If form IsNot Nothing Then form.SelectNextControl(Me, True, True, True, True)
                Return True
            End If
            Return MyBase.ProcessDialogKey(keyData)
        End Function
    End Class

    ''' <summary>A TextEdit with buttons (child Buttons docked inside the box). Editors with a drop-down
    ''' open it from their Combo/DropDown button, from Alt+Down or from F4.</summary>
    Public Class ButtonEdit
        Inherits TextEdit

        Private ReadOnly _shown As New List(Of Button)
        Private _drop As ToolStripDropDown

        Public Event ButtonClick(sender As Object, e As ButtonPressedEventArgs)

        Public Sub New()
            AddHandler Properties.Buttons.Changed, Sub() BuildButtons()
            BuildButtons()
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemButtonEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemButtonEdit)
            End Get
        End Property

        ''' <summary>True for editors with a drop-down; they get a Combo button when none is given.</summary>
        Protected Overridable ReadOnly Property HasPopup As Boolean
            Get
                Return False
            End Get
        End Property

        Private Sub BuildButtons()
            For Each b In _shown
                Controls.Remove(b)
                b.Dispose()
            Next
            _shown.Clear()
            Dim list = Properties.Buttons.ToList()
            ' In DevExpress a drop-down editor's Buttons collection already holds its Combo
            ' button. Here the collection stays empty and the Combo button exists only on screen,
            ' so code that reads Properties.Buttons(0) finds no button.
            If list.Count = 0 AndAlso HasPopup Then list.Add(New EditorButton(ButtonPredefines.Combo))
            For Each eb In list.Where(Function(x) x.Visible)
                Dim b As New Button With {.Dock = If(eb.IsLeft, DockStyle.Left, DockStyle.Right), .Width = If(eb.Width > 0, eb.Width, 20),
                    .Enabled = eb.Enabled, .TabStop = False, .Cursor = Cursors.Default, .Tag = eb, .Padding = Padding.Empty}
                If eb.ImageOptions IsNot Nothing AndAlso eb.ImageOptions.Image IsNot Nothing Then
                    b.Image = eb.ImageOptions.Image
                ElseIf eb.Caption <> "" Then
                    b.Text = eb.Caption
                Else
                    b.Image = GlyphOf(eb.Kind)
                End If
                Dim pressed = eb
                AddHandler b.Click, Sub() OnButtonClick(pressed)
                _shown.Add(b)
                Controls.Add(b)
            Next
        End Sub

        ''' <summary>A small picture for a button without image or caption (drawn, as a text may not fit).</summary>
        Private Shared Function GlyphOf(kind As ButtonPredefines) As Image
            Dim bmp As New Bitmap(9, 9)
            Using g = Graphics.FromImage(bmp)
                Select Case kind
                    Case ButtonPredefines.Combo, ButtonPredefines.DropDown
                        g.FillPolygon(Brushes.Black, {New Point(0, 2), New Point(9, 2), New Point(4, 7)})
                    Case ButtonPredefines.Delete, ButtonPredefines.Close, ButtonPredefines.Clear
                        g.DrawLine(Pens.Black, 1, 1, 7, 7)
                        g.DrawLine(Pens.Black, 7, 1, 1, 7)
                    Case ButtonPredefines.OK
                        g.DrawLines(Pens.Black, {New Point(1, 4), New Point(3, 7), New Point(8, 1)})
                    Case Else
                        For x = 0 To 6 Step 3
                            g.FillRectangle(Brushes.Black, x, 6, 2, 2)
                        Next
                End Select
            End Using
            Return bmp
        End Function

        Protected Overridable Sub OnButtonClick(button As EditorButton)
            RaiseEvent ButtonClick(Me, New ButtonPressedEventArgs(button))
            If HasPopup AndAlso (button.Kind = ButtonPredefines.Combo OrElse button.Kind = ButtonPredefines.DropDown) Then OpenPopup()
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If HasPopup AndAlso Not e.Handled AndAlso (e.KeyCode = Keys.F4 OrElse (e.Alt AndAlso e.KeyCode = Keys.Down)) Then
                OpenPopup()
                e.Handled = True
            End If
        End Sub

        ''' <summary>Opens the drop-down; editors with one override it and call ShowDropDown.</summary>
        Protected Overridable Sub OpenPopup()
        End Sub

        ''' <summary>Shows content in a drop-down under the box.</summary>
        Protected Sub ShowDropDown(content As Control)
            If _drop Is Nothing Then
                _drop = New ToolStripDropDown With {.Padding = Padding.Empty, .AutoSize = False}
                _drop.Items.Add(New ToolStripControlHost(content) With {.Margin = Padding.Empty, .Padding = Padding.Empty, .AutoSize = False})
            End If
            _drop.Items(0).Size = content.Size
            _drop.Size = content.Size + New Size(2, 2)
            _drop.Show(Me, New Point(0, Height))
            content.Location = Point.Empty   ' the host may have centred it on an older size
            content.Focus()
        End Sub

        Protected Sub CloseDropDown()
            If _drop IsNot Nothing Then _drop.Close()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _drop IsNot Nothing Then _drop.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A multi-line TextEdit.</summary>
    Public Class MemoEdit
        Inherits TextEdit

        Public Sub New()
            Multiline = True
            AcceptsReturn = True
            WordWrap = True
            ApplyProperties()
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemMemoEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemMemoEdit)
            End Get
        End Property

        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            ScrollBars = Properties.ScrollBars
        End Sub
    End Class

    ''' <summary>A date box: EditValue is a DateTime, or Nothing when empty; Text shows it in
    ''' Properties.Mask.EditMask ("MMMM dd, yyyy"); a calendar drops down to pick one.</summary>
    Public Class DateEdit
        Inherits ButtonEdit

        Private _value As Object
        Private _calendar As MonthCalendar

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemDateEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemDateEdit)
            End Get
        End Property

        Protected Overrides ReadOnly Property HasPopup As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides Property EditValue As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                If value Is Nothing OrElse IsDBNull(value) Then
                    SetValue(Nothing)
                ElseIf TypeOf value Is String Then
                    SetValue(ParseDate(CStr(value)))
                Else
                    SetValue(Convert.ToDateTime(value))
                End If
            End Set
        End Property

        ''' <summary>Setting the text parses it into EditValue (Nothing when it is not a date).</summary>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                SetValue(ParseDate(value))
            End Set
        End Property

        Private ReadOnly Property Format As String
            Get
                ' While the box is not focused, DevExpress shows the date in DisplayFormat unless
                ' the mask is also the display format. This stub always formats and parses with
                ' the edit mask, and falls back to "d" when the mask is empty.
                Return If(Properties.Mask.EditMask = "", "d", Properties.Mask.EditMask)
            End Get
        End Property

        Private Function ParseDate(s As String) As Object
            Dim d As DateTime
            s = If(s, "").Trim()
            If s = "" Then Return Nothing
            If DateTime.TryParseExact(s, Format, Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.AllowWhiteSpaces, d) OrElse
               DateTime.TryParse(s, Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, d) OrElse
               DateTime.TryParse(s, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return d
            Return Nothing
        End Function

        Private Function Shown(v As Object) As String
            Return If(v Is Nothing, "", CDate(v).ToString(Format, Globalization.CultureInfo.CurrentCulture))
        End Function

        Private Sub SetValue(v As Object)
            _value = v
            SetTextByCode(Shown(v))
            NotifyEditValue()
        End Sub

        ''' <summary>Typed text that reads as a whole date becomes the value at once; anything else
        ''' is settled when the box is left.</summary>
        Protected Overrides Sub OnTextEdited()
            Dim d = ParseDate(MyBase.Text)
            If d IsNot Nothing AndAlso Not d.Equals(_value) Then
                _value = d
                NotifyEditValue()
            End If
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            Dim typed = MyBase.Text.Trim()
            If typed <> Shown(_value) Then
                Dim d = ParseDate(typed)
                If d IsNot Nothing OrElse (typed = "" AndAlso Properties.AllowNullInput <> DefaultBoolean.False) Then SetValue(d) Else SetTextByCode(Shown(_value))
            End If
            MyBase.OnLeave(e)
        End Sub

        Protected Overrides Sub OpenPopup()
            If MyBase.ReadOnly Then Return
            If _calendar Is Nothing Then
                _calendar = New MonthCalendar With {.MaxSelectionCount = 1}
                AddHandler _calendar.DateSelected, Sub(s, e)
                                                       CloseDropDown()
                                                       SetValue(e.Start.Date)
                                                   End Sub
            End If
            If _value IsNot Nothing Then _calendar.SetDate(CDate(_value))
            ShowDropDown(_calendar)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _calendar IsNot Nothing Then _calendar.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A box with a drop-down list of check boxes. EditValue and Text are the checked
    ''' items joined by ", ".</summary>
    Public Class CheckedComboBoxEdit
        Inherits ButtonEdit

        Private ReadOnly _list As New CheckedListBox With {.CheckOnClick = True, .BorderStyle = BorderStyle.None, .IntegralHeight = False}
        Private _bulk As Boolean

        Public Sub New()
            AddHandler Properties.Items.Changed, Sub() SyncItems()
            AddHandler Properties.AppearanceDropDown.Changed, Sub() _list.Font = If(Properties.AppearanceDropDown.Font, Font)
            AddHandler _list.ItemCheck, Sub(s, e) If Not _bulk Then ShowChecked(e.Index, e.NewValue = CheckState.Checked)
            ApplyProperties()
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemCheckedComboBoxEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemCheckedComboBoxEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemCheckedComboBoxEdit)
            End Get
        End Property

        Protected Overrides ReadOnly Property HasPopup As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides ReadOnly Property TextEditable As Boolean
            Get
                Return False
            End Get
        End Property

        Private Function Joined(Optional index As Integer = -1, Optional state As Boolean = False) As String
            Dim parts As New List(Of String)
            For i = 0 To _list.Items.Count - 1
                If If(i = index, state, _list.GetItemChecked(i)) Then parts.Add(Convert.ToString(_list.Items(i)))
            Next
            Return String.Join(", ", parts)
        End Function

        Private Sub ShowChecked(Optional index As Integer = -1, Optional state As Boolean = False)
            SetTextByCode(Joined(index, state))
        End Sub

        Private Sub SyncItems()
            Dim was As New HashSet(Of String)(_list.CheckedItems.Cast(Of Object)().Select(Function(x) Convert.ToString(x)))
            _bulk = True
            _list.Items.Clear()
            For Each x In Properties.Items
                _list.Items.Add(x, was.Contains(Convert.ToString(x)))
            Next
            _bulk = False
            ShowChecked()
        End Sub

        ''' <summary>Checks every item.</summary>
        Public Sub CheckAll()
            _bulk = True
            For i = 0 To _list.Items.Count - 1
                _list.SetItemChecked(i, True)
            Next
            _bulk = False
            ShowChecked()
        End Sub

        ''' <summary>Setting checks the items named in the ", "-separated value and unchecks the rest.</summary>
        Public Overrides Property EditValue As Object
            Get
                Return Joined()
            End Get
            Set(value As Object)
                Dim wanted As New HashSet(Of String)(Convert.ToString(value).Split(","c).Select(Function(x) x.Trim()))
                _bulk = True
                For i = 0 To _list.Items.Count - 1
                    _list.SetItemChecked(i, wanted.Contains(Convert.ToString(_list.Items(i)).Trim()))
                Next
                _bulk = False
                ShowChecked()
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                EditValue = value
            End Set
        End Property

        Protected Overrides Sub OpenPopup()
            If Properties.ReadOnly Then Return
            _list.Size = New Size(Math.Max(Width, 120), Math.Min(Math.Max(_list.Items.Count, 1) * _list.ItemHeight + 6, 240))
            ShowDropDown(_list)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _list.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
