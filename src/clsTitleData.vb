''' <summary>
''' Holds one text value together with position, font and layout values, all as plain read-write
''' properties. Each property only reads or writes its own backing field, with no validation,
''' conversion or link between properties, so callers must keep related values consistent
''' themselves.
''' </summary>
Public Class clsTitleData
    ''' <summary>
    ''' Stays Nothing until Value is set, and the getter returns Nothing as is rather than an empty
    ''' string.
    ''' </summary>
    Private _Value As String
    Private _CenterX As Single
    Private _CenterY As Single
    Private _FontName As String
    Private _FontSize As Single
    ''' <summary>
    ''' Defaults to zero, which is FontStyle.Regular; flags such as Bold Or Italic can be combined
    ''' into one value.
    ''' </summary>
    Private _FontStyle As System.Drawing.FontStyle
    Private _VerticalWriting As Boolean
    Private _StartPoint_Ver As Single
    Private _StartPoint_Hor As Single

    Public Property Value() As String
        Get
            Return _Value
        End Get
        Set(ByVal value As String)
            _Value = value
        End Set
    End Property

    Public Property CenterX() As Single
        Get
            Return _CenterX
        End Get
        Set(value As Single)
            _CenterX = value
        End Set
    End Property

    Public Property CenterY() As Single
        Get
            Return _CenterY
        End Get
        Set(value As Single)
            _CenterY = value
        End Set
    End Property

    Public Property FontName() As String
        Get
            Return _FontName
        End Get
        Set(value As String)
            _FontName = value
        End Set
    End Property

    Public Property FontSize() As Single
        Get
            Return _FontSize
        End Get
        Set(value As Single)
            ' Stored as given; zero, negative and NaN sizes are not rejected here.
            _FontSize = value
        End Set
    End Property

    Public Property FontStyle() As System.Drawing.FontStyle
        Get
            Return _FontStyle
        End Get
        Set(value As System.Drawing.FontStyle)
            _FontStyle = value
        End Set
    End Property

    Public Property VerticalWriting() As Boolean
        Get
            Return _VerticalWriting
        End Get
        Set(value As Boolean)
            _VerticalWriting = value
        End Set
    End Property

    ''' <summary>
    ''' Independent of CenterX and CenterY; setting one never updates the others.
    ''' </summary>
    Public Property StartPoint_Ver As Single
        Get
            Return _StartPoint_Ver
        End Get
        Set(value As Single)
            _StartPoint_Ver = value
        End Set
    End Property

    Public Property StartPoint_Hor As Single
        Get
            Return _StartPoint_Hor
        End Get
        Set(value As Single)
            _StartPoint_Hor = value
        End Set
    End Property

End Class
