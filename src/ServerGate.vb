''' <summary>
''' The gates, gate.txt: a row a gate.
''' The grid, loading and saving are ServerTable's.
''' </summary>
Public Class ServerGate
    Inherits ServerTable(Of Globals.SGate, SGateRow)

    ''' <summary>
    ''' ParseServerGate fills SGate fields 0 to 9 from each line, so every gate line needs at least
    ''' ten fields, and any extra ones are dropped on load. EncodeServerGate writes every SGate
    ''' field back, joined by tabs, in the field order that GetFields returns. None of these columns
    ''' is Name, so ServerTable_Load leaves every column at its default width.
    ''' </summary>
    Public Sub New()
        MyBase.New(AddressOf TXTFunctions.ParseServerGate, AddressOf TXTFunctions.EncodeServerGate, "ID", "Flag", "MapNum", "X1", "Y1", "X2", "Y2", "Target", "Dir", "Level")
        InitializeComponent()
    End Sub
End Class

''' <summary>
''' Each setter changes only this row's own m_MyData. ServerTable.SaveFile copies Record back into
''' TableData at the row's index before encoding, so the rows keep the file's order. Unlike
''' MGSFWarpRow's setters, these do not set Parent.HasUpdates.
''' </summary>
Public Class SGateRow
    Inherits TableRow(Of Globals.SGate)

    ''' <summary>
    ''' Like every Integer field here, ID is read with Convert.ChangeType, so a non-numeric value on
    ''' a gate line throws during Load.
    ''' </summary>
    Public Property ID() As Integer
        Get
            Return m_MyData.ID
        End Get
        Set(ByVal Value As Integer)
            m_MyData.ID = Value
        End Set
    End Property
    Public Property Flag() As Integer
        Get
            Return m_MyData.Flag
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Flag = Value
        End Set
    End Property
    Public Property MapNum() As Integer
        Get
            Return m_MyData.MapNum
        End Get
        Set(ByVal Value As Integer)
            m_MyData.MapNum = Value
        End Set
    End Property
    Public Property X1() As Integer
        Get
            Return m_MyData.X1
        End Get
        Set(ByVal Value As Integer)
            m_MyData.X1 = Value
        End Set
    End Property
    Public Property Y1() As Integer
        Get
            Return m_MyData.Y1
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Y1 = Value
        End Set
    End Property
    Public Property X2() As Integer
        Get
            Return m_MyData.X2
        End Get
        Set(ByVal Value As Integer)
            m_MyData.X2 = Value
        End Set
    End Property
    Public Property Y2() As Integer
        Get
            Return m_MyData.Y2
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Y2 = Value
        End Set
    End Property
    Public Property Target() As Integer
        Get
            Return m_MyData.Target
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Target = Value
        End Set
    End Property
    Public Property Dir() As Integer
        Get
            Return m_MyData.Dir
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Dir = Value
        End Set
    End Property
    Public Property Level() As Integer
        Get
            Return m_MyData.Level
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Level = Value
        End Set
    End Property
End Class
