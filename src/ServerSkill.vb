''' <summary>
''' The Korean skill list, skill(kor).txt: a row a skill with all its fields.
''' The grid, loading and saving are ServerTable's.
''' </summary>
Public Class ServerSkill
    Inherits ServerTable(Of Globals.Sskill, SskillRow)

    Public Sub New()
        MyBase.New(AddressOf TXTFunctions.ParseServerSkill, AddressOf TXTFunctions.EncodeServerSkill, "ItemID", "Name", "DamMin", "DamMax", "Mana", "Skill", "Range", "Unknown", "DWSM", "DKBK", "EME", "MG")
        InitializeComponent()
    End Sub
End Class

Public Class SskillRow
    Inherits GridRow(Of Globals.Sskill)

    Public Property ItemID() As Integer
        Get
            Return Data.ItemID
        End Get
        Set(ByVal Value As Integer)
            Data.ItemID = Value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return Data.Name
        End Get
        Set(ByVal Value As String)
            Data.Name = Value
        End Set
    End Property
    Public Property DamMin() As Integer
        Get
            Return Data.DamMin
        End Get
        Set(ByVal Value As Integer)
            Data.DamMin = Value
        End Set
    End Property
    Public Property DamMax() As Integer
        Get
            Return Data.DamMax
        End Get
        Set(ByVal Value As Integer)
            Data.DamMax = Value
        End Set
    End Property
    Public Property Mana() As Integer
        Get
            Return Data.Mana
        End Get
        Set(ByVal Value As Integer)
            Data.Mana = Value
        End Set
    End Property
    Public Property Skill() As Integer
        Get
            Return Data.Skill
        End Get
        Set(ByVal Value As Integer)
            Data.Skill = Value
        End Set
    End Property
    Public Property Range() As Integer
        Get
            Return Data.Range
        End Get
        Set(ByVal Value As Integer)
            Data.Range = Value
        End Set
    End Property
    Public Property Unknown() As Integer
        Get
            Return Data.Unknown
        End Get
        Set(ByVal Value As Integer)
            Data.Unknown = Value
        End Set
    End Property
    Public Property DWSM() As Integer
        Get
            Return Data.DWSM
        End Get
        Set(ByVal Value As Integer)
            Data.DWSM = Value
        End Set
    End Property
    Public Property DKBK() As Integer
        Get
            Return Data.DKBK
        End Get
        Set(ByVal Value As Integer)
            Data.DKBK = Value
        End Set
    End Property
    Public Property EME() As Integer
        Get
            Return Data.EME
        End Get
        Set(ByVal Value As Integer)
            Data.EME = Value
        End Set
    End Property
    Public Property MG() As Integer
        Get
            Return Data.MG
        End Get
        Set(ByVal Value As Integer)
            Data.MG = Value
        End Set
    End Property
End Class
