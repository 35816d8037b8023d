''' <summary>
''' Holds program-wide shared state: record structures for the data entries the program works with,
''' field counts for some of them, mask values, folder paths and language settings. Because this is
''' a Module, each Public field is one shared instance that any part of the program can read or
''' overwrite, so a value set in one place is seen everywhere. Most structures are plain containers
''' of Integer and String fields. The quest structures instead use Byte, Int16 and Int32 fields with
''' VBFixedString and VBFixedArray attributes, which fix their sizes for Visual Basic file I/O. The
''' values below are only starting values until other code assigns them.
''' </summary>
Public Module Globals
    Public Structure CCredit
        Dim ID As Integer
        Dim Indent As Integer
        Dim Text As String
    End Structure

    ''' <summary>
    ''' SLWTF and CWTF declare the same four fields in the same order, so either can be filled from
    ''' the other field by field.
    ''' </summary>
    Public Structure SLWTF
        Dim Number As Integer
        Dim Type As Integer
        Dim Length As Integer
        Dim Message As String
    End Structure
    ''' <summary>
    ''' Starts as Nothing, not an empty string, until it is assigned; CWTFHeader below behaves the
    ''' same way.
    ''' </summary>
    Public SWTFHeader As String
    ''' <summary>
    ''' Sitem declares 20 fields and this value is 19, the highest index when its fields are
    ''' numbered from zero. The same holds for 2 with the 3 fields of SMitem, 11 with the 12 of
    ''' Sskill, and 1 with the 2 of SMskill. Adding or removing a field in one of those structures
    ''' means changing its count here too.
    ''' </summary>
    Public Sitemelements As Integer = 19
    Public SMitemelements As Integer = 2
    Public Sskillelements As Integer = 11
    Public SMskillelements As Integer = 1

    Public Structure CWTF
        Dim Number As Integer
        Dim Type As Integer
        Dim Length As Integer
        Dim Message As String
    End Structure
    Public CWTFHeader As String
    ''' <summary>
    ''' &amp;HCA is 202 in decimal; it fits in one byte even though it is stored as an Integer.
    ''' </summary>
    Public WTFMASK As Integer = &HCA

    ' Set the real file mask values here.
    Public BMDMASK() As Integer = {&H0, &H0, &H0}

    Public Structure CText
        Dim ID As Integer
        Dim Name As String
    End Structure

    Public Structure Sitem
        Dim Category As Integer
        Dim ItemID As Integer
        Dim Cols As Integer
        Dim Rows As Integer
        Dim HasSerial As Boolean
        Dim HasExcellent As Boolean
        Dim CanDrop As Boolean
        Dim Name As String
        Dim DropLevel As Integer
        Dim DamMin As Integer
        Dim DamMax As Integer
        Dim Speed As Integer
        Dim Dur As Integer
        Dim MDur As Integer
        Dim Strength As Integer
        Dim Agility As Integer
        Dim DWSM As Integer
        Dim DKBK As Integer
        Dim EME As Integer
        Dim MG As Integer
    End Structure

    Public Structure CItem
        Dim ID As Integer
        Dim Name As String
        Dim Hand As Integer
        Dim Drop As Integer
        Dim Position As Integer
        Dim Skill As Integer
        Dim Cols As Integer
        Dim Rows As Integer
        Dim DamMin As Integer
        Dim DamMax As Integer
        Dim DefPct As Integer
        Dim Defense As Integer
        Dim MDur As Integer
        Dim Speed As Integer
        Dim WalkSpeed As Integer
        Dim Dur As Integer
        Dim unk1 As Integer
        Dim unk2 As Integer
        Dim Strength As Integer
        Dim Agility As Integer
        Dim Energy As Integer
        Dim unk3 As Integer
        Dim unk4 As Integer
        Dim Level As Integer
        Dim Value As Integer
        Dim unk5 As Integer
        Dim unk6 As Integer
        Dim unk7 As Integer
        Dim unk8 As Integer
        Dim unka As Integer
        Dim unkb As Integer
        Dim unkc As Integer
        Dim unkd As Integer
        Dim unke As Integer
        Dim unkf As Integer
        Dim unkg As Integer
        Dim unkh As Integer
        Dim Type As Integer
        Dim DWSM As Integer
        Dim DKBK As Integer
        Dim EME As Integer
        Dim MG As Integer
        Dim DL As Integer
        Dim DIce As Integer
        Dim DPoi As Integer
        Dim DLight As Integer
        Dim DFire As Integer
        Dim DEarth As Integer
        Dim DWind As Integer
        Dim DWater As Integer
        Dim unk9 As Integer
        Dim unk10 As Integer
        Dim unk11 As Integer
    End Structure

    Public Structure CMobSkill
        Dim ID As Integer
        Dim ASkill As Integer
        Dim BSkill As Integer
        Dim CSkill As Integer
        Dim DSkill As Integer
        Dim ESkill As Integer
        Dim FSkill As Integer
    End Structure

    Public Structure Sskill
        Dim ItemID As Integer
        Dim Name As String
        Dim DamMin As Integer
        Dim DamMax As Integer
        Dim Mana As Integer
        Dim Skill As Integer
        Dim Range As Integer
        Dim Unknown As Integer
        Dim DWSM As Integer
        Dim DKBK As Integer
        Dim EME As Integer
        Dim MG As Integer
    End Structure

    Public Structure CSkill
        Dim ID As Integer
        Dim Name As String
        Dim Level As Integer
        Dim Damage As Integer
        Dim Mana As Integer
        Dim AG As Integer
        Dim Distance As Integer
        Dim unk1 As Integer
        Dim unk2 As Integer
        Dim unk3 As Integer
        Dim unk4 As Integer
        Dim Magic As Integer
        Dim unk5 As Integer
        Dim Skill As Integer
        Dim unk6 As Integer
        Dim unk7 As Integer
        Dim unk8 As Integer
        Dim unk9 As Integer
        Dim DWSM As Integer
        Dim DKBK As Integer
        Dim EME As Integer
        Dim MG As Integer
        Dim DL As Integer
        Dim unka As Integer
        Dim unkb As Integer
        Dim unkc As Integer
        Dim unkd As Integer
        Dim unke As Integer
        Dim unkf As Integer
        Dim unkg As Integer
        Dim unkh As Integer
    End Structure

    ''' <summary>
    ''' Event, Cond and subtext each come as ten separately named fields numbered 1 to 10, not as
    ''' arrays, so code that loops over them must name each field in turn.
    ''' </summary>
    Public Structure CDialog
        Dim ID As Integer
        Dim Message As String
        Dim Subevents As Integer
        Dim Event1 As Integer
        Dim Event2 As Integer
        Dim Event3 As Integer
        Dim Event4 As Integer
        Dim Event5 As Integer
        Dim Event6 As Integer
        Dim Event7 As Integer
        Dim Event8 As Integer
        Dim Event9 As Integer
        Dim Event10 As Integer
        Dim Cond1 As Integer
        Dim Cond2 As Integer
        Dim Cond3 As Integer
        Dim Cond4 As Integer
        Dim Cond5 As Integer
        Dim Cond6 As Integer
        Dim Cond7 As Integer
        Dim Cond8 As Integer
        Dim Cond9 As Integer
        Dim Cond10 As Integer
        Dim subtext1 As String
        Dim subtext2 As String
        Dim subtext3 As String
        Dim subtext4 As String
        Dim subtext5 As String
        Dim subtext6 As String
        Dim subtext7 As String
        Dim subtext8 As String
        Dim subtext9 As String
        Dim subtext10 As String
    End Structure

    Public Structure Smon
        Dim Index As Integer
        Dim Rate As Integer
        Dim Name As String
        Dim Level As Integer
        Dim HP As Integer
        Dim MP As Integer
        Dim DamMin As Integer
        Dim DamMax As Integer
        Dim Defense As Integer
        Dim MDefense As Integer
        Dim AttackRate As Integer
        Dim DefenseRate As Integer
        Dim MoveRange As Integer
        Dim AttackType As Integer
        Dim AttackRange As Integer
        Dim ViewRange As Integer
        Dim MoveSpeed As Integer
        Dim AttackSpeed As Integer
        Dim RegenTime As Integer
        Dim Attrib As Integer
        Dim ItemRate As Integer
        Dim MoneyRate As Integer
        Dim MaxItemLevel As Integer
        Dim DWind As Integer
        Dim DPoi As Integer
        Dim DIce As Integer
        Dim DLight As Integer
        Dim DFire As Integer
    End Structure


    Public Structure SMonSB
        Dim Index As Integer
        Dim Type As Integer
        Dim Number As Integer
        Dim Map As Integer
        Dim Distance As Integer
        Dim X1 As Integer
        Dim Y1 As Integer
        Dim X2 As Integer
        Dim Y2 As Integer
        Dim Direction As Integer
        Dim Count As Integer
    End Structure


    ''' <summary>
    ''' Num is a String while the other fields are Integer, so comparing it as a number needs a
    ''' conversion first.
    ''' </summary>
    Public Structure SShop
        Dim Type As Integer
        Dim Num As String
        Dim Level As Integer
        Dim Dur As Integer
        Dim Luck As Integer
        Dim Skill As Integer
        Dim Options As Integer
    End Structure

    Public Structure SGate
        Dim ID As Integer
        Dim Flag As Integer
        Dim MapNum As Integer
        Dim X1 As Integer
        Dim Y1 As Integer
        Dim X2 As Integer
        Dim Y2 As Integer
        Dim Target As Integer
        Dim Dir As Integer
        Dim Level As Integer
    End Structure

    Public Structure SMitem
        Dim Category As Integer
        Dim ItemID As Integer
        Dim Name As String
    End Structure

    Public Structure SMskill
        Dim ItemID As Integer
        Dim Name As String
    End Structure

    ''' <summary>
    ''' CGate declares the same fields in the same order as SGate, so a record can be copied between
    ''' the two field by field.
    ''' </summary>
    Public Structure CGate
        Dim ID As Integer
        Dim Flag As Integer
        Dim MapNum As Integer
        Dim X1 As Integer
        Dim Y1 As Integer
        Dim X2 As Integer
        Dim Y2 As Integer
        Dim Target As Integer
        Dim Dir As Integer
        Dim Level As Integer
    End Structure

    Public Structure CMover
        Dim ID As Integer
        Dim Sname As String
        Dim Cname As String
        Dim Level As Integer
        Dim Cost As Integer
        Dim Gate As Integer
    End Structure

    Public Structure CIType
        Dim ID As Integer
        Dim Flag As Integer
    End Structure

    ''' <summary>
    ''' After ID and name come 43 Byte fields, bytea through bytez and then byteAA through byteQQ.
    ''' Each can hold only 0 to 255, so assigning a larger or negative Integer raises an
    ''' OverflowException under Visual Basic's default overflow checking.
    ''' </summary>
    Public Structure CIOption
        Dim ID As Integer
        Dim name As String
        Dim bytea As Byte
        Dim byteb As Byte
        Dim bytec As Byte
        Dim byted As Byte
        Dim bytee As Byte
        Dim bytef As Byte
        Dim byteg As Byte
        Dim byteh As Byte
        Dim bytei As Byte
        Dim bytej As Byte
        Dim bytek As Byte
        Dim bytel As Byte
        Dim bytem As Byte
        Dim byten As Byte
        Dim byteo As Byte
        Dim bytep As Byte
        Dim byteq As Byte
        Dim byter As Byte
        Dim bytes As Byte
        Dim bytet As Byte
        Dim byteu As Byte
        Dim bytev As Byte
        Dim bytew As Byte
        Dim bytex As Byte
        Dim bytey As Byte
        Dim bytez As Byte
        Dim byteAA As Byte
        Dim byteBB As Byte
        Dim byteCC As Byte
        Dim byteDD As Byte
        Dim byteEE As Byte
        Dim byteFF As Byte
        Dim byteGG As Byte
        Dim byteHH As Byte
        Dim byteII As Byte
        Dim byteJJ As Byte
        Dim byteKK As Byte
        Dim byteLL As Byte
        Dim byteMM As Byte
        Dim byteNN As Byte
        Dim byteOO As Byte
        Dim bytePP As Byte
        Dim byteQQ As Byte
    End Structure

    Public Structure CSlide
        Dim Header As String
        Dim ID As Integer
        Dim Type As Integer
        Dim Level As Integer
        Dim Slides As Integer
        Dim Name As String
    End Structure


    ''' <summary>
    ''' The declared sizes add up to 683 bytes when packed: five Bytes, 36 for name, 16 CQuestParams
    ''' of 20 bytes each, 16 CQuestRequires of 20 bytes each, and 2 for unk3.
    ''' </summary>
    Public Structure CQuest
        Dim params As Byte
        Dim unk1 As Byte
        Dim requires As Byte
        Dim unk2 As Byte
        Dim npc As Byte
        ''' <summary>
        ''' VBFixedString(36) makes Visual Basic file I/O treat name as exactly 36 characters.
        ''' Shorter values are padded and longer ones are cut, so every record keeps the same
        ''' length.
        ''' </summary>
        <VBFixedString(36)> Dim name As String
        ''' <summary>
        ''' VBFixedArray(15) sets an upper bound of 15, giving 16 elements at indexes 0 to 15. The
        ''' attribute does not create the array, so in a new CQuest this field, like require, is
        ''' Nothing until code allocates it.
        ''' </summary>
        <VBFixedArray(15)> Dim param As CQuestParams()
        <VBFixedArray(15)> Dim require As CQuestRequires()
        Dim unk3 As Int16
    End Structure

    ''' <summary>
    ''' Twelve Byte fields and four Int16 fields add up to 20 bytes per element.
    ''' </summary>
    Public Structure CQuestParams
        Dim unk1 As Byte
        Dim unk2 As Byte
        Dim itemtype As Byte
        Dim itemnum As Byte
        Dim itemmod As Byte
        Dim itemqty As Byte
        Dim requirenum As Byte
        Dim dwsm As Byte
        Dim dkbk As Byte
        Dim eme As Byte
        Dim mg As Byte
        Dim dl As Byte
        Dim startmsg As Int16
        Dim duringmsg As Int16
        Dim endmsg As Int16
        Dim completemsg As Int16
    End Structure

    ''' <summary>
    ''' Four Bytes, three Int16, two Int32 and a final Int16 add up to 4 + 6 + 8 + 2 = 20 bytes per
    ''' element.
    ''' </summary>
    Public Structure CQuestRequires
        Dim unk1 As Byte
        Dim unk2 As Byte
        Dim unk3 As Byte
        Dim number As Byte
        Dim chartype As Int16
        Dim minlevel As Int16
        Dim maxlevel As Int16
        Dim unk4 As Int32
        Dim zen As Int32
        Dim msgnum As Int16
    End Structure

    ''' <summary>
    ''' Unlike CQuest, name here is a variable-length String with no VBFixedString, so the
    ''' declaration alone does not give this record a fixed size. Its param and require arrays also
    ''' start as Nothing until code allocates them.
    ''' </summary>
    Public Structure SQuest
        Dim unk1 As Byte
        Dim number As Byte
        Dim type As Byte
        Dim npc As Byte
        Dim name As String
        Dim params As Byte
        Dim requires As Byte
        <VBFixedArray(15)> Dim param As SQuestParameters()
        <VBFixedArray(15)> Dim require As SQuestRequires()
    End Structure

    ''' <summary>
    ''' All nineteen fields are single Bytes, giving 19 bytes per element; message numbers here hold
    ''' only 0 to 255, where CQuestParams stores them as Int16.
    ''' </summary>
    Public Structure SQuestParameters
        Dim unk1 As Byte
        Dim itemtype As Byte
        Dim itemnumber As Byte
        Dim itemmod As Byte
        Dim mobmin As Byte
        Dim mobmax As Byte
        Dim dropprob As Byte
        Dim comptype As Byte
        Dim compnumber As Byte
        Dim compmod As Byte
        Dim reqnumber As Byte
        Dim startmsg As Byte
        Dim duringmsg As Byte
        Dim endmsg As Byte
        Dim completemsg As Byte
        Dim dwsm As Byte
        Dim dkbk As Byte
        Dim eme As Byte
        Dim mg As Byte
    End Structure

    ''' <summary>
    ''' Short and Int16 are the same type, so the four Short fields take 8 bytes; adding 4 for zen
    ''' and 1 for msgnum gives 13 bytes per element.
    ''' </summary>
    Public Structure SQuestRequires
        Dim reqnum As Short
        Dim chartype As Short
        Dim minlvl As Short
        Dim maxlvl As Short
        Dim zen As Int32
        Dim msgnum As Byte
    End Structure

    Public Structure CFilter
        Dim ID As Integer
        Dim Name As String
    End Structure

    Public Structure FileData
        Dim Path As String
        Dim Name As String
    End Structure

    ''' <summary>
    ''' These absolute, machine-specific default locations stay in effect until other code reassigns
    ''' them.
    ''' </summary>
    Public ServerPath As String = "C:\Documents and Settings\sampleuser\Desktop\Mu\muserver"
    Public ClientPath As String = "C:\Documents and Settings\sampleuser\Desktop\Mu\Client"
    ''' <summary>
    ''' "Chs" matches ConfLangs(1), so the starting language is one of the listed entries.
    ''' </summary>
    Public UserLang As String = "Chs"
    Public ClientTestVersion As Integer = 0
    Public GSKey As Integer = 0
    Public MKey As Integer = 0

    ''' <summary>
    ''' These are bare folder names with no path separators, so joining one to ServerPath or
    ''' ClientPath needs a separator between them.
    ''' </summary>
    Public SDATA As String = "Data"
    Public SGS As String = "Gameserver"
    Public SLANG As String = "Lang"
    Public CDATA As String = "Data"
    Public CLOCAL As String = "Local"

    Public Appname As String = "FenraTo"
    ''' <summary>
    ''' Holds five entries at indexes 0 to 4; order matters to anything that selects a language by
    ''' index.
    ''' </summary>
    Public ConfLangs() As String = {"Kor", "Chs", "Eng", "Jap", "Tai"}
    ''' <summary>
    ''' Unlike UserLang, this has no starting value and stays Nothing until assigned.
    ''' </summary>
    Public ULANG As String
End Module
