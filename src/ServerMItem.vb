''' <summary>
''' Item names of one language, item(chs/eng/tai/jap).txt: a row an item, Category the section
''' it stands in. Save writes the items section by section, each run of one Category a section.
''' The grid, loading and saving are ServerTable's.
''' </summary>
Public Class ServerMItem
    Inherits ServerTable(Of Globals.SMitem, SMitemRow)

    Public Sub New()
        MyBase.New(AddressOf TXTFunctions.ParseServerMItem, AddressOf TXTFunctions.EncodeServerMItem, "Category", "ItemID", "Name")
        InitializeComponent()
    End Sub
End Class

Public Class SMitemRow
    Inherits TableRow(Of Globals.SMitem)

    Public Property Category() As Integer
        Get
            Return m_MyData.Category
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Category = Value
        End Set
    End Property
    Public Property ItemID() As Integer
        Get
            Return m_MyData.ItemID
        End Get
        Set(ByVal Value As Integer)
            m_MyData.ItemID = Value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return m_MyData.Name
        End Get
        Set(ByVal Value As String)
            m_MyData.Name = Value
        End Set
    End Property
End Class
