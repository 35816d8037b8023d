''' <summary>
''' Skill names of one language, skill(chs/eng/tai/jap).txt: a row a skill.
''' The grid, loading and saving are ServerTable's.
''' </summary>
Public Class ServerMSkill
    Inherits ServerTable(Of Globals.SMskill, SMskillRow)

    Public Sub New()
        MyBase.New(AddressOf TXTFunctions.ParseServerMSkill, AddressOf TXTFunctions.EncodeServerMSkill, "ItemID", "Name")
        InitializeComponent()
    End Sub
End Class

Public Class SMskillRow
    Inherits TableRow(Of Globals.SMskill)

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
