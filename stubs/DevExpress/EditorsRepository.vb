' Stand-in for DevExpress: the Properties objects (settings) of the button, memo, date, combo,
' checked-combo, check, radio and picture editors. Each editor listens to PropertiesChanged.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors.Repository
    ''' <summary>Settings of a text editor with buttons beside the text.</summary>
    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit

        Public ReadOnly Property Buttons As New EditorButtonCollection
        ''' <summary>
        ''' ButtonsStyle is only stored. Setting it raises no PropertiesChanged, and ButtonEdit in
        ''' this stub always draws its buttons as plain WinForms Buttons. DevExpress draws the
        ''' buttons' borders in this style.
        ''' </summary>
        Public Property ButtonsStyle As BorderStyles
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit

        Private _scrollBars As ScrollBars = ScrollBars.Vertical

        Public Property ScrollBars As ScrollBars
            Get
                Return _scrollBars
            End Get
            Set(value As ScrollBars)
                _scrollBars = value
                OnPropertiesChanged()
            End Set
        End Property
    End Class

    ''' <summary>Settings of a date editor; Mask.EditMask is the display and edit format.</summary>
    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemButtonEdit

        ''' <summary>[False]: the user cannot clear the date.</summary>
        Public Property AllowNullInput As DefaultBoolean
        Public ReadOnly Property CalendarTimeProperties As New RepositoryItemButtonEdit
        Public Property ShowNullValuePrompt As ShowNullValuePromptOptions

        Public Sub New()
            Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
            Mask.EditMask = "d"
        End Sub
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit

        Public ReadOnly Property Items As New ComboBoxItemCollection
    End Class

    Public Class RepositoryItemCheckedComboBoxEdit
        Inherits RepositoryItemButtonEdit

        Public ReadOnly Property Items As New ComboBoxItemCollection
        Public ReadOnly Property AppearanceDropDown As New AppearanceObject
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem

        Private _caption As String
        Private _autoWidth As Boolean

        ''' <summary>The text beside the box.</summary>
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property AutoWidth As Boolean
            Get
                Return _autoWidth
            End Get
            Set(value As Boolean)
                _autoWidth = value
                OnPropertiesChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem

        Private _columns As Integer

        Public ReadOnly Property Items As New RadioGroupItemCollection
        Public Property ColumnIndent As Integer

        ''' <summary>Items per row; 0 puts them all in one row.</summary>
        Public Property Columns As Integer
            Get
                Return _columns
            End Get
            Set(value As Integer)
                _columns = value
                OnPropertiesChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem

        Private _sizeMode As PictureSizeMode = PictureSizeMode.Clip

        Public Property ShowCameraMenuItem As CameraMenuItemVisibility

        Public Property SizeMode As PictureSizeMode
            Get
                Return _sizeMode
            End Get
            Set(value As PictureSizeMode)
                _sizeMode = value
                OnPropertiesChanged()
            End Set
        End Property
    End Class
End Namespace
