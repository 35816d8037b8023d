''' <summary>
''' The Korean skill list, skill(kor).txt: a row a skill with all its fields.
''' The grid, loading and saving are ServerTable's.
''' </summary>
Public Class ServerSkill
    Inherits ServerTable(Of Globals.Sskill, SskillRow)

    ''' <summary>
    ''' The last field parsed is Sskillelements rather than a fixed index. EncodeServerSkill,
    ''' through Rows, writes every Sskill field, so any field past that index is written with the
    ''' value a new Sskill holds.
    ''' </summary>
    Public Sub New()
        ' Name is among these columns, so ServerTable_Load widens it to 150. This list only orders
        ' the grid's columns; the file keeps the field order of Sskill as GetFields returns it.
        MyBase.New(AddressOf TXTFunctions.ParseServerSkill, AddressOf TXTFunctions.EncodeServerSkill, "ItemID", "Name", "DamMin", "DamMax", "Mana", "Skill", "Range", "Unknown", "DWSM", "DKBK", "EME", "MG")
        InitializeComponent()
    End Sub
End Class

''' <summary>
''' Setters change the row's m_MyData only. The record reaches the file when SaveFile copies Record
''' back into TableData at the row's index and encodes the whole array.
''' </summary>
Public Class SskillRow
    Inherits TableRow(Of Globals.Sskill)

    ''' <summary>
    ''' Each Integer field is converted with Convert.ChangeType, so a non-numeric value in
    ''' skill(kor).txt throws during Load.
    ''' </summary>
    Public Property ItemID() As Integer
        Get
            Return m_MyData.ItemID
        End Get
        Set(ByVal Value As Integer)
            m_MyData.ItemID = Value
        End Set
    End Property
    ''' <summary>
    ''' Line writes a String in double quotes, and Records reads a quoted run as one field. So a
    ''' name such as Fire Ball, with its space, stays one field through a save and reload.
    ''' </summary>
    Public Property Name() As String
        Get
            Return m_MyData.Name
        End Get
        Set(ByVal Value As String)
            m_MyData.Name = Value
        End Set
    End Property
    Public Property DamMin() As Integer
        Get
            Return m_MyData.DamMin
        End Get
        Set(ByVal Value As Integer)
            m_MyData.DamMin = Value
        End Set
    End Property
    Public Property DamMax() As Integer
        Get
            Return m_MyData.DamMax
        End Get
        Set(ByVal Value As Integer)
            m_MyData.DamMax = Value
        End Set
    End Property
    Public Property Mana() As Integer
        Get
            Return m_MyData.Mana
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Mana = Value
        End Set
    End Property
    Public Property Skill() As Integer
        Get
            Return m_MyData.Skill
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Skill = Value
        End Set
    End Property
    Public Property Range() As Integer
        Get
            Return m_MyData.Range
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Range = Value
        End Set
    End Property
    Public Property Unknown() As Integer
        Get
            Return m_MyData.Unknown
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Unknown = Value
        End Set
    End Property
    Public Property DWSM() As Integer
        Get
            Return m_MyData.DWSM
        End Get
        Set(ByVal Value As Integer)
            m_MyData.DWSM = Value
        End Set
    End Property
    Public Property DKBK() As Integer
        Get
            Return m_MyData.DKBK
        End Get
        Set(ByVal Value As Integer)
            m_MyData.DKBK = Value
        End Set
    End Property
    Public Property EME() As Integer
        Get
            Return m_MyData.EME
        End Get
        Set(ByVal Value As Integer)
            m_MyData.EME = Value
        End Set
    End Property
    Public Property MG() As Integer
        Get
            Return m_MyData.MG
        End Get
        Set(ByVal Value As Integer)
            m_MyData.MG = Value
        End Set
    End Property
End Class
