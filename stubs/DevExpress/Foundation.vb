' Stand-in for DevExpress: the shared appearance objects, enums, masks and the base of the editors'
' Properties objects, used by every other part of this library.
Imports System.Drawing.Drawing2D

Namespace DevExpress.Utils
    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum DefaultBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum WordWrap
        [Default]
        Wrap
        NoWrap
    End Enum

    Public Enum Trimming
        [Default]
        None
        Character
        Word
        EllipsisCharacter
        EllipsisWord
        EllipsisPath
    End Enum

    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum

    Public Enum ToolTipAnchor
        [Default]
        [Object]
        Cursor
    End Enum

    Public Enum SvgImageColorizationMode
        [Default]
        None
        Full
        CommonPalette
        Colorful
        CurrentSkin
        DarkColor
        DarkSkin
    End Enum

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseTextOptions As Boolean
        Public Property UseBorderColor As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property WordWrap As WordWrap
        Public Property Trimming As Trimming
    End Class

    ''' <summary>Colours and font of a part of a control; owners listen to Changed to apply them.</summary>
    Public Class AppearanceObject
        Private _font As Font
        Private _foreColor As Color = Color.Empty
        Private _backColor As Color = Color.Empty

        Public Event Changed As EventHandler

        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(value As Font)
                ' Assigning Font, ForeColor or BackColor here raises Changed but leaves the
                ' matching Options.Use flag unchanged; DevExpress sets that Use option to True
                ' when the value is assigned, so against this stub code must set Options itself.
                _font = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(value As Color)
                _foreColor = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                _backColor = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>
        ''' BackColor2, BorderColor and GradientMode are plain properties in this stub and raise no
        ''' Changed, unlike the DevExpress appearance, which reports changes to any of its settings.
        ''' </summary>
        Public Property BackColor2 As Color
        Public Property BorderColor As Color
        Public Property GradientMode As LinearGradientMode
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    Public Class KeyShortcut
        Public ReadOnly Property Key As Keys

        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
    End Class

    ''' <summary>How a value is turned into display text (String.Format with FormatString).</summary>
    Public Class FormatInfo
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType
        None
        Simple
        Regular
        RegEx
        Numeric
        DateTime
    End Enum

    Public Class MaskProperties
        Public Property EditMask As String = ""
        Public Property MaskType As MaskType = MaskType.None
        Public Property UseMaskAsDisplayFormat As Boolean
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
        Flat
        HotFlat
        UltraFlat
        Style3D
        Office2003
    End Enum

    Public Enum ButtonPredefines
        Ellipsis
        Glyph
        Combo
        Delete
        DropDown
        OK
        Close
        Clear
    End Enum

    Public Class EditorButtonImageOptions
        Public Property Image As Image
    End Class

    Public Class EditorButton
        Public Property Kind As ButtonPredefines = ButtonPredefines.Ellipsis
        Public Property Caption As String = ""
        Public Property Width As Integer
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property IsLeft As Boolean
        Public Property ImageOptions As New EditorButtonImageOptions
        Public Property Shortcut As DevExpress.Utils.KeyShortcut
        Public Property ToolTip As String = ""
        Public Property Tag As Object

        Public Sub New()
        End Sub

        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub

        ''' <summary>
        ''' The four appearance arguments, superTip and toolTipAnchor are accepted but ignored in
        ''' this stub, whereas DevExpress applies them to the button.
        ''' </summary>
        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean,
                       imageOptions As EditorButtonImageOptions, shortcut As DevExpress.Utils.KeyShortcut,
                       appearance As DevExpress.Utils.SerializableAppearanceObject, appearanceHovered As DevExpress.Utils.SerializableAppearanceObject,
                       appearancePressed As DevExpress.Utils.SerializableAppearanceObject, appearanceDisabled As DevExpress.Utils.SerializableAppearanceObject,
                       toolTip As String, tag As Object, superTip As Object, toolTipAnchor As DevExpress.Utils.ToolTipAnchor)
            Me.Kind = kind
            Me.Caption = caption
            Me.Width = width
            Me.Enabled = enabled
            Me.Visible = visible
            Me.IsLeft = isLeft
            If imageOptions IsNot Nothing Then Me.ImageOptions = imageOptions
            Me.Shortcut = shortcut
            Me.ToolTip = toolTip
            Me.Tag = tag
        End Sub
    End Class

    ''' <summary>A list that tells its owner (through Changed) when items are added, set or removed.</summary>
    Public Class EditorItemCollection(Of T)
        Inherits System.Collections.ObjectModel.Collection(Of T)

        Private _batch As Boolean

        Public Event Changed As EventHandler

        Public Sub AddRange(items As IEnumerable(Of T))
            _batch = True
            Try
                For Each x In items
                    Add(x)
                Next
            Finally
                _batch = False
            End Try
            OnChanged()
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            OnChanged()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As T)
            MyBase.SetItem(index, item)
            OnChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            OnChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            OnChanged()
        End Sub

        Private Sub OnChanged()
            If Not _batch Then RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class EditorButtonCollection
        Inherits EditorItemCollection(Of EditorButton)
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs

        Public ReadOnly Property Button As EditorButton

        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub
    End Class

    ''' <summary>Raised before an edited value is committed; Valid = False keeps the old value.</summary>
    Public Class BaseContainerValidateEditorEventArgs
        Inherits EventArgs

        Public Property Value As Object
        Public Property Valid As Boolean = True
        Public Property ErrorText As String = ""

        Public Sub New(value As Object)
            Me.Value = value
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    ''' <summary>Base of the editors' Properties objects and of the in-grid editors.</summary>
    Public MustInherit Class RepositoryItem
        Implements ISupportInitialize

        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceFocused As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceReadOnly As New DevExpress.Utils.AppearanceObject
        Public Property AutoHeight As Boolean = True
        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        Public Property Padding As Padding

        ''' <summary>Raised when a setting that changes the editor's behaviour is set.</summary>
        Public Event PropertiesChanged As EventHandler

        Private _readOnly As Boolean

        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                ' In this stub ReadOnly is the only base setting that raises PropertiesChanged
                ' (AutoHeight, BorderStyle and Padding raise nothing), and it raises even between
                ' BeginInit and EndInit; DevExpress repository items report each setting and hold
                ' those notifications back while loading.
                _readOnly = value
                OnPropertiesChanged()
            End Set
        End Property

        Protected Sub OnPropertiesChanged()
            RaiseEvent PropertiesChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>True between BeginInit and EndInit, while the designer code fills the settings;
        ''' the editors raise no change events meanwhile.</summary>
        Public ReadOnly Property IsLoading As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _IsLoading = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _IsLoading = False
            OnPropertiesChanged()
        End Sub
    End Class

    ''' <summary>Settings of a text editor: mask, length, casing and password character.</summary>
    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem

        Private _maxLength As Integer
        Private _casing As CharacterCasing = CharacterCasing.Normal
        Private _password As Boolean
        Private _regexMask As String
        Private _regex As DevExpress.XtraEditors.Mask.MaskRegex

        Public ReadOnly Property Mask As New DevExpress.XtraEditors.Mask.MaskProperties
        Public Property NullValuePrompt As String = ""

        Public Property MaxLength As Integer
            Get
                Return _maxLength
            End Get
            Set(value As Integer)
                _maxLength = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property CharacterCasing As CharacterCasing
            Get
                Return _casing
            End Get
            Set(value As CharacterCasing)
                _casing = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property UseSystemPasswordChar As Boolean
            Get
                Return _password
            End Get
            Set(value As Boolean)
                _password = value
                OnPropertiesChanged()
            End Set
        End Property

        ''' <summary>True when the text may stand in the editor under the mask: for a RegEx or Regular
        ''' mask, when more typing can still make it match (so "12:" passes under \d\d:\d\d:\d\d), or
        ''' with complete, only when it matches whole (a value being committed).</summary>
        Public Function IsTextAllowed(text As String, Optional complete As Boolean = False) As Boolean
            Select Case Mask.MaskType
                ' Regular masks go through the same pattern reader as RegEx masks in this stub,
                ' while DevExpress reads Regular masks with their own simplified syntax.
                Case DevExpress.XtraEditors.Mask.MaskType.RegEx, DevExpress.XtraEditors.Mask.MaskType.Regular
                    If Mask.EditMask = "" OrElse text = "" Then Return True
                    If _regexMask <> Mask.EditMask Then
                        _regexMask = Mask.EditMask
                        Try
                            _regex = New DevExpress.XtraEditors.Mask.MaskRegex(_regexMask)
                        Catch ex As Exception
                            _regex = Nothing   ' a pattern this stand-in cannot read restricts nothing
                        End Try
                    End If
                    Return _regex Is Nothing OrElse If(complete, _regex.IsMatch(text), _regex.CanComplete(text))
                Case DevExpress.XtraEditors.Mask.MaskType.Numeric
                    If text = "" OrElse text = "-" Then Return True
                    Dim culture = Globalization.CultureInfo.CurrentCulture
                    ' A mask without decimals ("n0", "d", "#,##0") takes no decimal separator.
                    Dim m = Mask.EditMask.Trim()
                    Dim noDecimals = m Like "[nNdDfFcC]0" OrElse m Like "[dD]" OrElse (m <> "" AndAlso Not Char.IsLetter(m(0)) AndAlso Not m.Contains("."))
                    If noDecimals AndAlso text.Contains(culture.NumberFormat.NumberDecimalSeparator) Then Return False
                    Dim d As Decimal
                    Return Decimal.TryParse(text, Globalization.NumberStyles.Number, culture, d) OrElse
                           Decimal.TryParse(text & "0", Globalization.NumberStyles.Number, culture, d)
                Case Else
                    Return True
            End Select
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    Public Enum FormBorderEffect
        [Default]
        None
        Shadow
        Glow
    End Enum
End Namespace
