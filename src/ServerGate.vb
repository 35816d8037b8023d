''' <summary>
''' The gates, gate.txt: a row a gate.
''' The grid, loading and saving are ServerTable's.
''' </summary>
Public Class ServerGate
    Inherits ServerTable(Of Globals.SGate, SGateRow)

    Public Sub New()
        MyBase.New(AddressOf TXTFunctions.ParseServerGate, AddressOf TXTFunctions.EncodeServerGate, "ID", "Flag", "MapNum", "X1", "Y1", "X2", "Y2", "Target", "Dir", "Level")
        InitializeComponent()
    End Sub
End Class

Public Class SGateRow
    Inherits GridRow(Of Globals.SGate)

    Public Property ID() As Integer
        Get
            Return Data.ID
        End Get
        Set(ByVal Value As Integer)
            Data.ID = Value
        End Set
    End Property
    Public Property Flag() As Integer
        Get
            Return Data.Flag
        End Get
        Set(ByVal Value As Integer)
            Data.Flag = Value
        End Set
    End Property
    Public Property MapNum() As Integer
        Get
            Return Data.MapNum
        End Get
        Set(ByVal Value As Integer)
            Data.MapNum = Value
        End Set
    End Property
    Public Property X1() As Integer
        Get
            Return Data.X1
        End Get
        Set(ByVal Value As Integer)
            Data.X1 = Value
        End Set
    End Property
    Public Property Y1() As Integer
        Get
            Return Data.Y1
        End Get
        Set(ByVal Value As Integer)
            Data.Y1 = Value
        End Set
    End Property
    Public Property X2() As Integer
        Get
            Return Data.X2
        End Get
        Set(ByVal Value As Integer)
            Data.X2 = Value
        End Set
    End Property
    Public Property Y2() As Integer
        Get
            Return Data.Y2
        End Get
        Set(ByVal Value As Integer)
            Data.Y2 = Value
        End Set
    End Property
    Public Property Target() As Integer
        Get
            Return Data.Target
        End Get
        Set(ByVal Value As Integer)
            Data.Target = Value
        End Set
    End Property
    Public Property Dir() As Integer
        Get
            Return Data.Dir
        End Get
        Set(ByVal Value As Integer)
            Data.Dir = Value
        End Set
    End Property
    Public Property Level() As Integer
        Get
            Return Data.Level
        End Get
        Set(ByVal Value As Integer)
            Data.Level = Value
        End Set
    End Property
End Class
