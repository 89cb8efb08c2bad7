''' <summary>
''' Holds one list entry: a display text, four Decimal values and an Integer tag, each readable and
''' writable through a property. ToString returns only the text, so a ComboBox or ListBox that shows
''' items through ToString displays it while the numbers travel with the item. Every constructor
''' sets every field, with zero for any value not passed.
''' </summary>
Public Class T4N

    Private strDisplayText As String = ""
    ''' <summary>
    ''' Nothing in this class relates the four values to one another; each stays zero unless a
    ''' constructor or property sets it.
    ''' </summary>
    Private ndec1, ndec2, ndec3, ndec4 As Decimal
    Private intItemData As Integer = 0

    Public Sub New()
        strDisplayText = ""
        ndec1 = 0
        ndec2 = 0
        ndec3 = 0
        ndec4 = 0
        intItemData = 0
    End Sub

    Public Sub New(ByVal DisplayText As String)
        strDisplayText = DisplayText
        ndec1 = 0
        ndec2 = 0
        ndec3 = 0
        ndec4 = 0
        intItemData = 0
    End Sub

    Public Sub New(ByVal DisplayText As String, ByVal Value1 As Decimal, ByVal Value2 As Decimal)
        strDisplayText = DisplayText
        ndec1 = Value1
        ndec2 = Value2
        ndec3 = 0
        ndec4 = 0
        intItemData = 0
    End Sub

    Public Sub New(ByVal DisplayText As String, ByVal Value1 As Decimal, ByVal Value2 As Decimal, ByVal Value3 As Decimal, ByVal Value4 As Decimal)
        strDisplayText = DisplayText
        ndec1 = Value1
        ndec2 = Value2
        ndec3 = Value3
        ndec4 = Value4
        intItemData = 0
    End Sub

    ''' <summary>
    ''' This is the only constructor that sets the Integer tag; the others leave it at zero.
    ''' </summary>
    Public Sub New(ByVal DisplayText As String, ByVal Value1 As Decimal, ByVal Value2 As Decimal, ByVal Value3 As Decimal, ByVal Value4 As Decimal, ByVal ItemData As Integer)
        strDisplayText = DisplayText
        ndec1 = Value1
        ndec2 = Value2
        ndec3 = Value3
        ndec4 = Value4
        intItemData = ItemData
    End Sub

    Public Property ItemData() As Integer
        Get
            Return intItemData
        End Get
        Set(ByVal value As Integer)
            intItemData = value
        End Set
    End Property

    Public Property Text() As String
        Get
            Return strDisplayText
        End Get
        Set(ByVal value As String)
            strDisplayText = value
        End Set
    End Property

    Public Property Value1() As Decimal
        Get
            Return ndec1
        End Get
        Set(ByVal value As Decimal)
            ndec1 = value
        End Set
    End Property

    Public Property Value2() As Decimal
        Get
            Return ndec2
        End Get
        Set(ByVal value As Decimal)
            ndec2 = value
        End Set
    End Property

    Public Property Value3() As Decimal
        Get
            Return ndec3
        End Get
        Set(ByVal value As Decimal)
            ndec3 = value
        End Set
    End Property

    Public Property Value4() As Decimal
        Get
            Return ndec4
        End Get
        Set(ByVal value As Decimal)
            ndec4 = value
        End Set
    End Property

    ''' <summary>
    ''' Returning only the text keeps the numbers and the tag out of what a list control shows.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return strDisplayText
    End Function


End Class
