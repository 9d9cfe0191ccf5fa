' Stand-in for DevExpress: the list, check, radio, picture, label, button, group and split
' controls of the editors library, each on its WinForms counterpart, with the editors' enums and
' item types.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    <Flags>
    Public Enum ShowNullValuePromptOptions
        NoPrompt = 0
        EmptyValue = 1
        EditorFocused = 2
        EditorReadOnly = 4
        EmptyAndFocused = 3
    End Enum

    Public Enum LabelAutoSizeMode
        [Default]
        None
        Horizontal
        Vertical
    End Enum

    Public Enum HotTrackSelectMode
        SelectItemOnHover
        SelectItemOnClick
        SelectItemOnHotTrack
        SelectItemOnHotTrackEx
    End Enum

    Public Enum SplitFixedPanel
        None
        Panel1
        Panel2
    End Enum

    ''' <summary>A drop-down ComboBox whose text may also hold a value that is not in the list.</summary>
    Public Class ComboBoxEdit
        Inherits ComboBox

        Public ReadOnly Property Properties As New RepositoryItemComboBox

        Public Sub New()
            AddHandler Properties.Items.Changed, Sub() SyncItems()
            AddHandler Properties.Appearance.Changed, Sub() If Properties.Appearance.Font IsNot Nothing Then Font = Properties.Appearance.Font
        End Sub

        Private Sub SyncItems()
            Dim shown = Text
            BeginUpdate()
            Items.Clear()
            Items.AddRange(Properties.Items.ToArray())
            EndUpdate()
            If shown <> "" Then EditValue = shown
        End Sub

        ''' <summary>The selected item, or the typed text when it is not in the list.</summary>
        Public Property EditValue As Object
            Get
                Return If(SelectedIndex >= 0, SelectedItem, CObj(Text))
            End Get
            Set(value As Object)
                Dim index = If(value Is Nothing, -1, Items.IndexOf(value))
                SelectedIndex = index
                If index < 0 Then Text = If(value Is Nothing, "", Convert.ToString(value))
            End Set
        End Property
    End Class

    ''' <summary>A CheckBox; CheckedChanged follows changes made by code as well.</summary>
    Public Class CheckEdit
        Inherits CheckBox

        Public ReadOnly Property Properties As New RepositoryItemCheckEdit
        Public Property MenuManager As Object

        Public Sub New()
            AddHandler Properties.PropertiesChanged, Sub() ApplyProperties()
            AddHandler Properties.Appearance.Changed, Sub() ApplyProperties()
        End Sub

        ''' <summary>True: the user cannot toggle the box; code still can.</summary>
        Public Property [ReadOnly] As Boolean
            Get
                Return Properties.ReadOnly
            End Get
            Set(value As Boolean)
                Properties.ReadOnly = value
            End Set
        End Property

        Private Sub ApplyProperties()
            AutoCheck = Not Properties.ReadOnly
            If Properties.Caption IsNot Nothing Then Text = Properties.Caption
            If Properties.AutoWidth Then AutoSize = True
            If Properties.Appearance.Font IsNot Nothing Then Font = Properties.Appearance.Font
            If Not Properties.Appearance.ForeColor.IsEmpty Then ForeColor = Properties.Appearance.ForeColor
        End Sub
    End Class

    ''' <summary>A panel of radio buttons made from Properties.Items. EditValue is the Value of the
    ''' checked item; a value that no item has is kept and leaves every button unchecked.</summary>
    Public Class RadioGroup
        Inherits Panel

        Private _value As Object
        Private _index As Integer = -1

        Public ReadOnly Property Properties As New RepositoryItemRadioGroup
        Public Event SelectedIndexChanged As EventHandler

        Public Sub New()
            AddHandler Properties.Items.Changed, Sub() BuildButtons()
            AddHandler Properties.PropertiesChanged, Sub() BuildButtons()
            AddHandler Properties.Appearance.Changed, Sub() BuildButtons()
        End Sub

        Public Property EditValue As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                _value = value
                ShowChecked()
            End Set
        End Property

        ''' <summary>Index of the checked item, -1 for none.</summary>
        Public Property SelectedIndex As Integer
            Get
                Return _index
            End Get
            Set(value As Integer)
                EditValue = If(value >= 0 AndAlso value < Properties.Items.Count, Properties.Items(value).Value, Nothing)
            End Set
        End Property

        Private Sub BuildButtons()
            While Controls.Count > 0
                Controls(0).Dispose()
            End While
            For i = 0 To Properties.Items.Count - 1
                Dim item = Properties.Items(i)
                Dim rb As New RadioButton With {.Text = item.Description, .AutoCheck = False, .Enabled = item.Enabled}
                If Properties.Appearance.Font IsNot Nothing Then rb.Font = Properties.Appearance.Font
                If Not Properties.Appearance.ForeColor.IsEmpty Then rb.ForeColor = Properties.Appearance.ForeColor
                AddHandler rb.Click, Sub() If Not Properties.ReadOnly Then EditValue = item.Value
                Controls.Add(rb)
            Next
            LayoutButtons()
            ShowChecked()
        End Sub

        Private Sub LayoutButtons()
            Dim n = Controls.Count
            If n = 0 Then Return
            Dim cols = If(Properties.Columns > 0, Math.Min(Properties.Columns, n), n)
            Dim rows = CInt(Math.Ceiling(n / cols))
            Dim w = ClientSize.Width \ cols, h = ClientSize.Height \ rows
            For i = 0 To n - 1
                Controls(i).SetBounds((i Mod cols) * w + 2, (i \ cols) * h, w - 2, h)
            Next
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            LayoutButtons()
        End Sub

        Private Sub ShowChecked()
            Dim found = -1
            For i = 0 To Properties.Items.Count - 1
                If Object.Equals(Properties.Items(i).Value, _value) Then found = i : Exit For
            Next
            For i = 0 To Controls.Count - 1
                DirectCast(Controls(i), RadioButton).Checked = (i = found)
            Next
            If found <> _index Then
                _index = found
                If Not Properties.IsLoading Then RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
            End If
        End Sub
    End Class

    ''' <summary>A PictureBox; unless read-only, its context menu loads a picture from a file or clears it.</summary>
    Public Class PictureEdit
        Inherits PictureBox

        Private _menu As ContextMenuStrip

        Public ReadOnly Property Properties As New RepositoryItemPictureEdit
        Public Property MenuManager As Object

        Public Sub New()
            AddHandler Properties.PropertiesChanged, Sub() ApplyProperties()
            ApplyProperties()
        End Sub

        Private Sub ApplyProperties()
            ' Only Stretch and Clip get their own mapping; Zoom, Squeeze, StretchHorizontal and
            ' StretchVertical all zoom the picture here, unlike DevExpress, where Squeeze shows
            ' the picture at its own size when it fits and StretchHorizontal or StretchVertical
            ' stretch it along one axis only.
            Select Case Properties.SizeMode
                Case PictureSizeMode.Stretch : SizeMode = PictureBoxSizeMode.StretchImage
                Case PictureSizeMode.Clip : SizeMode = PictureBoxSizeMode.Normal
                Case Else : SizeMode = PictureBoxSizeMode.Zoom
            End Select
            If Properties.ReadOnly Then
                ContextMenuStrip = Nothing
            Else
                If _menu Is Nothing Then
                    ' The menu offers only Load and Delete, unlike the DevExpress PictureEdit
                    ' menu, which also has Cut, Copy, Paste and Save.
                    _menu = New ContextMenuStrip
                    _menu.Items.Add("Load...", Nothing, Sub() LoadFromFile())
                    _menu.Items.Add("Delete", Nothing, Sub() Image = Nothing)
                End If
                ContextMenuStrip = _menu
            End If
        End Sub

        Private Sub LoadFromFile()
            Using dlg As New OpenFileDialog With {.Filter = "Images|*.png;*.jpg;*.jpeg;*.bmp;*.gif|All files|*.*"}
                If dlg.ShowDialog(FindForm()) = System.Windows.Forms.DialogResult.OK Then
                    Image = System.Drawing.Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(dlg.FileName)))
                End If
            End Using
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _menu IsNot Nothing Then _menu.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A CheckedListBox; ReadOnly stops the user, not the code, from changing the checks.</summary>
    Public Class CheckedListBoxControl
        Inherits CheckedListBox
        Implements ISupportInitialize

        Private _byCode As Boolean

        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property [ReadOnly] As Boolean
        ''' <summary>
        ''' HotTrackItems and HotTrackSelectMode are stored but never read, so items are not
        ''' highlighted under the mouse as they are in DevExpress.
        ''' </summary>
        Public Property HotTrackItems As Boolean
        Public Property HotTrackSelectMode As HotTrackSelectMode

        Public Sub New()
            AddHandler Appearance.Changed, Sub() If Appearance.Font IsNot Nothing Then Font = Appearance.Font
        End Sub

        Public Shadows Sub SetItemCheckState(index As Integer, value As CheckState)
            _byCode = True
            Try
                MyBase.SetItemCheckState(index, value)
            Finally
                _byCode = False
            End Try
        End Sub

        Protected Overrides Sub OnItemCheck(ice As ItemCheckEventArgs)
            If [ReadOnly] AndAlso Not _byCode Then ice.NewValue = ice.CurrentValue
            MyBase.OnItemCheck(ice)
        End Sub

        Private Sub BeginInitList() Implements ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInitList() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A Label drawn with its Appearance (font, colour, alignment, wrapping).</summary>
    Public Class LabelControl
        Inherits Label

        Private _autoSizeMode As LabelAutoSizeMode

        Public ReadOnly Property Appearance As New AppearanceObject

        Public Sub New()
            AutoSize = True
            AddHandler Appearance.Changed, Sub() ApplyAppearance()
        End Sub

        ''' <summary>None keeps the given size; the other modes fit the label to its text.</summary>
        Public Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return _autoSizeMode
            End Get
            Set(value As LabelAutoSizeMode)
                _autoSizeMode = value
                ApplyAppearance()
            End Set
        End Property

        Private Sub ApplyAppearance()
            If Appearance.Font IsNot Nothing Then Font = Appearance.Font
            If Appearance.ForeColor.IsEmpty Then ResetForeColor() Else ForeColor = Appearance.ForeColor
            Select Case Appearance.TextOptions.HAlignment
                Case HorzAlignment.Center : TextAlign = ContentAlignment.TopCenter
                Case HorzAlignment.Far : TextAlign = ContentAlignment.TopRight
                Case Else : TextAlign = ContentAlignment.TopLeft
            End Select
            AutoSize = _autoSizeMode <> LabelAutoSizeMode.None AndAlso Appearance.TextOptions.WordWrap <> WordWrap.Wrap
        End Sub
    End Class

    ''' <summary>A Button whose Appearance sets its font and colours (Color.Empty restores the defaults).</summary>
    Public Class SimpleButton
        Inherits Button

        Public ReadOnly Property Appearance As New AppearanceObject

        Public Sub New()
            AddHandler Appearance.Changed, Sub() ApplyAppearance()
        End Sub

        Private Sub ApplyAppearance()
            If Appearance.Font IsNot Nothing Then Font = Appearance.Font
            ForeColor = Appearance.ForeColor
            BackColor = Appearance.BackColor
            If Appearance.BackColor.IsEmpty Then UseVisualStyleBackColor = True
        End Sub
    End Class

    ''' <summary>A GroupBox with a caption.</summary>
    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize

        ''' <summary>
        ''' AppearanceCaption is never applied, so its font and colours leave the caption unchanged,
        ''' unlike DevExpress, where they style the group's caption.
        ''' </summary>
        Public ReadOnly Property AppearanceCaption As New AppearanceObject

        Private Sub BeginInitGroup() Implements ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInitGroup() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A SplitContainer. Horizontal = True puts the panels side by side, False one above the
    ''' other; SplitterPosition is the size of the fixed panel (Panel1 unless FixedPanel says Panel2).</summary>
    Public Class SplitContainerControl
        Inherits SplitContainer
        Implements ISupportInitialize

        Private _position As Integer = -1
        Private _fixed As SplitFixedPanel = SplitFixedPanel.Panel1
        Private _applying As Boolean

        Public Sub New()
            MyBase.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        End Sub

        Public Property Horizontal As Boolean
            Get
                Return Orientation = Orientation.Vertical
            End Get
            Set(value As Boolean)
                Orientation = If(value, Orientation.Vertical, Orientation.Horizontal)
                ApplyPosition()
            End Set
        End Property

        Public Shadows Property FixedPanel As SplitFixedPanel
            Get
                Return _fixed
            End Get
            Set(value As SplitFixedPanel)
                _fixed = value
                MyBase.FixedPanel = CType(CInt(value), System.Windows.Forms.FixedPanel)
                ApplyPosition()
            End Set
        End Property

        Public Property SplitterPosition As Integer
            Get
                Return If(_position >= 0, _position, SplitterDistance)
            End Get
            Set(value As Integer)
                _position = value
                ApplyPosition()
            End Set
        End Property

        Private ReadOnly Property Extent As Integer
            Get
                Return If(Orientation = Orientation.Horizontal, Height, Width)
            End Get
        End Property

        Private Sub ApplyPosition()
            If _position < 0 Then Return
            Dim distance = If(_fixed = SplitFixedPanel.Panel2, Extent - _position - SplitterWidth, _position)
            If distance < Panel1MinSize OrElse distance > Extent - Panel2MinSize - SplitterWidth Then Return
            _applying = True
            Try
                SplitterDistance = distance
            Finally
                _applying = False
            End Try
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            ApplyPosition()
        End Sub

        Private Sub KeepMovedPosition(sender As Object, e As SplitterEventArgs) Handles Me.SplitterMoved
            If _applying OrElse _position < 0 OrElse Extent <= 0 Then Return
            _position = If(_fixed = SplitFixedPanel.Panel2, Extent - SplitterDistance - SplitterWidth, SplitterDistance)
        End Sub

        Private Sub BeginInitSplit() Implements ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInitSplit() Implements ISupportInitialize.EndInit
            ApplyPosition()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum PictureSizeMode
        Clip
        Stretch
        Zoom
        StretchHorizontal
        StretchVertical
        Squeeze
    End Enum

    Public Enum CameraMenuItemVisibility
        Auto
        Always
        Never
    End Enum

    Public Class RadioGroupItem
        Public Property Value As Object
        Public Property Description As String
        Public Property Enabled As Boolean = True

        Public Sub New()
        End Sub

        Public Sub New(value As Object, description As String)
            Me.Value = value
            Me.Description = description
        End Sub
    End Class

    Public Class RadioGroupItemCollection
        Inherits EditorItemCollection(Of RadioGroupItem)
    End Class

    Public Class ComboBoxItemCollection
        Inherits EditorItemCollection(Of Object)
    End Class
End Namespace
