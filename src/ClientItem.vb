Option Strict Off

''' <summary>
''' Editor form for Item.bmd, records of 76, 80 or 84 bytes and then the 4 checksum bytes. Set
''' filepath and filename before Show, because Load reads the file from them.
''' </summary>
Public Class ClientItem
    ''' <summary>
    ''' Load builds the path by concatenation and also passes it to FileLen, so filepath needs its
    ''' trailing separator.
    ''' </summary>
    Friend filename As String, filepath As String
    ''' <summary>
    ''' Nothing when the parse fails; Closing tests it before prompting.
    ''' </summary>
    Friend records() As CItem
    ''' <summary>
    ''' The layout Load finds, kept so that Save writes the file in it again.
    ''' </summary>
    Dim recordsize As Integer = 76
    ''' <summary>
    ''' Its HasUpdates flag drives the save prompt, and its Records are what Save encodes.
    ''' </summary>
    Dim m_Citemfile As New CItemFileGridData

    ''' <summary>
    ''' The record size must be decided before ReadTable, because ReadTable is given it. That is why
    ''' the file's length is read first with FileLen.
    ''' </summary>
    Private Sub ClientItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The window title shows the application name and only the file name, not its folder.
        Me.Text = Appname & " - " & filename
        ' ParseItemBMD's rule on the length less the 4 checksum bytes: a multiple of 80 gives 80,
        ' else a multiple of 84 gives 84, else 76.
        Dim length As Integer = FileLen(filepath & filename) - 4
        ' Worked example: a 764-byte file gives length 760, which is 10 records of 76. 760 Mod 84
        ' is 4 and 760 Mod 80 is 40, so recordsize stays at its default of 76.
        If length Mod 84 = 0 Then recordsize = 84
        ' This test runs after the 84 test, so a length divisible by both ends as 80: 1680 is 20
        ' records of 84 and 21 of 80, and it is read as 80. The default 76 is never tested, so any
        ' length that fits neither 80 nor 84 falls to it, even one that 76 does not divide.
        If length Mod 80 = 0 Then recordsize = 80
        ' The same recordsize stays in the field, so btnSave_Click writes records of the size read
        ' here.
        records = BMDFuntions.ParseItemBMD(ReadTable(filepath & filename, recordsize))
        ' A failed parse closes the form during Load; Closing then sees records Is Nothing.
        If records Is Nothing Then Me.Close() : Me.Dispose() : Exit Sub
        ' Fifty-three columns, one for each CItemFileRow property below, in the order the class
        ' declares them. Each string is a property name, so a rename means changing it in both
        ' places.
        m_Citemfile.Bind(DataGrid1, records, "ID", "Name", "Hand", "unke", "Drop", "Position", "unkf",
            "Skill", "Cols", "Rows", "DamMin", "DamMax", "DefPct", "Defense", "MDur", "Speed",
            "WalkSpeed", "Dur", "unk1", "unk2", "Strength", "Agility", "Energy", "unk3", "unk4",
            "Level", "Value", "unk5", "unk6", "unk7", "unk8", "unka", "unkb", "unkc", "unkd", "unkg",
            "unkh", "Type", "DWSM", "DKBK", "EME", "MG", "DL", "DIce", "DPoi", "DLight", "DFire",
            "DEarth", "DWind", "DWater", "unk9", "unk10", "unk11")
    End Sub

    ''' <summary>
    ''' Runs on every close, including the one Load triggers after a failed parse.
    ''' </summary>
    Private Sub ClientItem_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' AndAlso short-circuits, so there is no prompt unless the file loaded and the grid has
        ' edits. A True answer saves through the click handler, and the close then proceeds.
        If records IsNot Nothing AndAlso m_Citemfile.HasUpdates AndAlso PromptToSave() Then btnSave_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Also reached from Closing. Writes in the layout recorded at Load, so a file read as 80-byte
    ''' records is saved as 80-byte records.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Cleared before writing so a later close does not prompt again. In the call below,
        ' integer division turns 84, 80 and 76 into (84-84)\4 = 0, (84-80)\4 = 1 and (84-76)\4 =
        ' 2. True as the last argument matches Filter, whose file also ends in checksum bytes.
        m_Citemfile.HasUpdates = False
        ' EncodeItemBMD's filetype: 0 for 84-byte records, 1 for 80 and 2 (any other value) for 76.
        SaveTable(filepath, filename, BMDFuntions.EncodeItemBMD(m_Citemfile.Records, (84 - recordsize) \ 4), recordsize, True)
    End Sub
End Class

''' <summary>
''' The grid rows of ClientItem.
''' </summary>
Public Class CItemFileGridData
    Inherits TableGridData(Of CItem, CItemFileRow)
End Class

''' <summary>
''' Each property reads and writes the CItem field of the same name through m_MyData, inherited from
''' TableRow(Of CItem), with no range check or conversion.
''' </summary>
Public Class CItemFileRow
    Inherits TableRow(Of CItem)
    ''' <summary>
    ''' Editing ID changes only the record's field; nothing here keeps IDs unique or ordered.
    ''' </summary>
    Public Property ID() As Integer
        Get
            Return m_MyData.ID
        End Get
        Set(ByVal Value As Integer)
            m_MyData.ID = Value
        End Set
    End Property
    ''' <summary>
    ''' The name string is stored as given; no length limit for the fixed-size record is checked
    ''' here.
    ''' </summary>
    Public Property Name() As String
        Get
            Return m_MyData.Name
        End Get
        Set(ByVal Value As String)
            m_MyData.Name = Value
        End Set
    End Property
    Public Property Hand() As Integer
        Get
            Return m_MyData.Hand
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Hand = Value
        End Set
    End Property
    ''' <summary>
    ''' The unk properties pass through unchanged like the named ones, so the grid can edit values
    ''' whose meaning the code does not state.
    ''' </summary>
    Public Property unke() As Integer
        Get
            Return m_MyData.unke
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unke = Value
        End Set
    End Property
    Public Property Drop() As Integer
        Get
            Return m_MyData.Drop
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Drop = Value
        End Set
    End Property
    Public Property Position() As Integer
        Get
            Return m_MyData.Position
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Position = Value
        End Set
    End Property
    Public Property unkf() As Integer
        Get
            Return m_MyData.unkf
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unkf = Value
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
    ''' <summary>
    ''' Cols and Rows are independent Integers; nothing here ties them to each other or to a grid
    ''' size.
    ''' </summary>
    Public Property Cols() As Integer
        Get
            Return m_MyData.Cols
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Cols = Value
        End Set
    End Property
    Public Property Rows() As Integer
        Get
            Return m_MyData.Rows
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Rows = Value
        End Set
    End Property
    ''' <summary>
    ''' DamMin and DamMax are not compared, so a grid edit can store a minimum above the maximum.
    ''' </summary>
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
    Public Property DefPct() As Integer
        Get
            Return m_MyData.DefPct
        End Get
        Set(ByVal Value As Integer)
            m_MyData.DefPct = Value
        End Set
    End Property
    Public Property Defense() As Integer
        Get
            Return m_MyData.Defense
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Defense = Value
        End Set
    End Property
    Public Property MDur() As Integer
        Get
            Return m_MyData.MDur
        End Get
        Set(ByVal Value As Integer)
            m_MyData.MDur = Value
        End Set
    End Property
    ''' <summary>
    ''' Speed and WalkSpeed are separate fields, each written directly.
    ''' </summary>
    Public Property Speed() As Integer
        Get
            Return m_MyData.Speed
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Speed = Value
        End Set
    End Property
    Public Property WalkSpeed() As Integer
        Get
            Return m_MyData.WalkSpeed
        End Get
        Set(ByVal Value As Integer)
            m_MyData.WalkSpeed = Value
        End Set
    End Property
    ''' <summary>
    ''' Dur and MDur are separate fields and are not compared.
    ''' </summary>
    Public Property Dur() As Integer
        Get
            Return m_MyData.Dur
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Dur = Value
        End Set
    End Property
    Public Property unk1() As Integer
        Get
            Return m_MyData.unk1
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unk1 = Value
        End Set
    End Property
    Public Property unk2() As Integer
        Get
            Return m_MyData.unk2
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unk2 = Value
        End Set
    End Property
    ''' <summary>
    ''' Strength, Agility and Energy are plain Integers; no minimum or maximum is applied here.
    ''' </summary>
    Public Property Strength() As Integer
        Get
            Return m_MyData.Strength
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Strength = Value
        End Set
    End Property
    Public Property Agility() As Integer
        Get
            Return m_MyData.Agility
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Agility = Value
        End Set
    End Property
    Public Property Energy() As Integer
        Get
            Return m_MyData.Energy
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Energy = Value
        End Set
    End Property
    Public Property unk3() As Integer
        Get
            Return m_MyData.unk3
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unk3 = Value
        End Set
    End Property
    Public Property unk4() As Integer
        Get
            Return m_MyData.unk4
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unk4 = Value
        End Set
    End Property
    ''' <summary>
    ''' Level is stored as given; nothing here relates it to Value or to other items.
    ''' </summary>
    Public Property Level() As Integer
        Get
            Return m_MyData.Level
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Level = Value
        End Set
    End Property
    ''' <summary>
    ''' Inside this setter, the bare Value is the parameter and m_MyData.Value is the record's
    ''' field, so the shared name does not cause recursion.
    ''' </summary>
    Public Property Value() As Integer
        Get
            Return m_MyData.Value
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Value = Value
        End Set
    End Property
    Public Property unk5() As Integer
        Get
            Return m_MyData.unk5
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unk5 = Value
        End Set
    End Property
    Public Property unk6() As Integer
        Get
            Return m_MyData.unk6
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unk6 = Value
        End Set
    End Property
    Public Property unk7() As Integer
        Get
            Return m_MyData.unk7
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unk7 = Value
        End Set
    End Property
    Public Property unk8() As Integer
        Get
            Return m_MyData.unk8
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unk8 = Value
        End Set
    End Property
    ''' <summary>
    ''' The unka to unkd, unkg and unkh columns follow unk8 in the Bind list, matching the order
    ''' declared here.
    ''' </summary>
    Public Property unka() As Integer
        Get
            Return m_MyData.unka
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unka = Value
        End Set
    End Property
    Public Property unkb() As Integer
        Get
            Return m_MyData.unkb
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unkb = Value
        End Set
    End Property
    Public Property unkc() As Integer
        Get
            Return m_MyData.unkc
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unkc = Value
        End Set
    End Property
    Public Property unkd() As Integer
        Get
            Return m_MyData.unkd
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unkd = Value
        End Set
    End Property
    Public Property unkg() As Integer
        Get
            Return m_MyData.unkg
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unkg = Value
        End Set
    End Property
    Public Property unkh() As Integer
        Get
            Return m_MyData.unkh
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unkh = Value
        End Set
    End Property
    ''' <summary>
    ''' Type, like every other property here, is an Integer with no check of its range.
    ''' </summary>
    Public Property Type() As Integer
        Get
            Return m_MyData.Type
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Type = Value
        End Set
    End Property
    ''' <summary>
    ''' DWSM, DKBK, EME, MG and DL are five separate Integer columns, each mapped to its own field.
    ''' </summary>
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
    Public Property DL() As Integer
        Get
            Return m_MyData.DL
        End Get
        Set(ByVal Value As Integer)
            m_MyData.DL = Value
        End Set
    End Property
    ''' <summary>
    ''' DIce through DWater follow the same pass-through pattern, seven properties in all.
    ''' </summary>
    Public Property DIce() As Integer
        Get
            Return m_MyData.DIce
        End Get
        Set(ByVal Value As Integer)
            m_MyData.DIce = Value
        End Set
    End Property
    Public Property DPoi() As Integer
        Get
            Return m_MyData.DPoi
        End Get
        Set(ByVal Value As Integer)
            m_MyData.DPoi = Value
        End Set
    End Property
    Public Property DLight() As Integer
        Get
            Return m_MyData.DLight
        End Get
        Set(ByVal Value As Integer)
            m_MyData.DLight = Value
        End Set
    End Property
    Public Property DFire() As Integer
        Get
            Return m_MyData.DFire
        End Get
        Set(ByVal Value As Integer)
            m_MyData.DFire = Value
        End Set
    End Property
    Public Property DEarth() As Integer
        Get
            Return m_MyData.DEarth
        End Get
        Set(ByVal Value As Integer)
            m_MyData.DEarth = Value
        End Set
    End Property
    Public Property DWind() As Integer
        Get
            Return m_MyData.DWind
        End Get
        Set(ByVal Value As Integer)
            m_MyData.DWind = Value
        End Set
    End Property
    Public Property DWater() As Integer
        Get
            Return m_MyData.DWater
        End Get
        Set(ByVal Value As Integer)
            m_MyData.DWater = Value
        End Set
    End Property
    ''' <summary>
    ''' unk9 to unk11 close the class, in the same order as the last three strings in the Bind list.
    ''' </summary>
    Public Property unk9() As Integer
        Get
            Return m_MyData.unk9
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unk9 = Value
        End Set
    End Property
    Public Property unk10() As Integer
        Get
            Return m_MyData.unk10
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unk10 = Value
        End Set
    End Property
    Public Property unk11() As Integer
        Get
            Return m_MyData.unk11
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unk11 = Value
        End Set
    End Property
End Class
