''' <summary>
''' Module members are shared across the program, so there is one copy of each value and every form
''' reads and writes the same one.
''' </summary>
Module Vars

#Region " Structure "

    Public Structure XP     'Paths for Excel/Word Export
        Public ExcelPath As String
        Public WordPath As String
    End Structure

    ''' <summary>
    ''' The fields are Single, so coordinates keep fractions; the dieData corner points use this
    ''' type.
    ''' </summary>
    Public Structure APIPOINT   'Define POINT for API calls
        Public X As Single
        Public Y As Single
    End Structure

    Public Structure ProjectFiles   'File Info
        Public NLFiln As String
        Public NLDateTime As String
    End Structure

    ''' <summary>
    ''' One entry per CBP index in Pad(), grouping the CBP, SBP and wire data kept under that index.
    ''' </summary>
    Public Structure padData    'Common Data for CBP and SBP
        Public cbp As cbpData
        Public sbp As sbpData
        Public wire As wireData
    End Structure

    Public Structure cbpData  'Common Bond Pad Info From Die T & Die File
        Public dieID As Integer
        Public Pin As String
        Public PPin As String   'Pre Split Pin number (used in calculating key number for LIQ file)
        Public Net As String
        Public Type As String
        Public Edge As String
        Public Rect As Boolean
        Public W As Long
        Public H As Long
        Public X As Long
        Public Y As Long
        Public Z As Long
        ''' <summary>
        ''' CX and CY apply only when Split is True. Because they are cached, they must be refreshed
        ''' when the pad moves or changes size.
        ''' </summary>
        Public Split As Boolean     'This CBP was split
        Public CX As Single         'Center point for split CBP's (cached)
        Public CY As Single         'Center point for split CBP's (cached)
        Public S As Boolean
    End Structure

    Public Structure sbpData    'Substrate Bond Pad Info From NetList File
        Public X As Long
        Public Y As Long
        Public Z As Long
        Public Rot As Long
        Public SX As Long
        Public SY As Long
        Public EX As Long
        Public EY As Long
        Public Vx1 As Single    'Vertices for CheckPointSBP
        Public Vy1 As Single
        Public Vx2 As Single
        Public Vy2 As Single
        Public Vx3 As Single
        Public Vy3 As Single
        Public Vx4 As Single
        Public Vy4 As Single
        Public Edge As String
        Public Tier As Integer
        Public S As Boolean      'Selected
        Public Group As Integer  'Net is in Group by pair
    End Structure

    ''' <summary>
    ''' The CBP and SBP indices are stored as String, not as the Integer index Pad() uses.
    ''' </summary>
    Public Structure wireData
        Public cbpIndex As String
        Public cbpXoff As Long
        Public cbpYoff As Long
        Public CBPx As Single
        Public CBPy As Single
        Public sbpIndex As String
        Public sbpXoff As Long
        Public sbpYoff As Long
        Public SBPx As Single
        Public SBPy As Single
        Public S As Boolean      'Selected
        Public L As Single
        Public A As Single       'Angle in degrees
    End Structure

    Public Structure dieData    'From Die File
        Public Component As String      'Project Name
        Public Part As String           'Package Name
        Public Origin As Boolean        'Origin Location True = Center
        Public ID As Integer            'Index For Attached Test Die & AS w/File - May Change
        ''' <summary>
        ''' H, W and T are in µm. Like the placement offsets below, they are Long, so they hold
        ''' whole units only.
        ''' </summary>
        Public H As Long                'Height in µm
        Public W As Long                'Width in µm
        Public T As Long                'Thickness in µm
        Public Level As Integer         'Die Placement Level
        Public X As Long                'Die Placement Offset
        Public Y As Long                'Die Placement Offset
        Public Z As Long                'Die Level Z Offset
        Public Rot As Long              'Degrees from Vertical
        Public Flip As Boolean          'True If Die is Flipped About X Axis
        Public BB As String             'bondingbox points in #L #B #R #T format
        Public PinList As String        'Fullname of Listfile
        Public PinListDateTime As String 'Date and Time PinList was Modified
        Public DieFileName As String    'Fullname of mydieFile
        Public DieDateTime As String    'Date & Time File was read
        Public S As Boolean             'Selected
        Public UL As APIPOINT           'Upper Left
        Public LL As APIPOINT           'Lower Left
        Public LR As APIPOINT           'Lower Right
        Public UR As APIPOINT           'Upper Right
    End Structure

    ''' <summary>
    ''' Inside a Structure, members declared with Dim are Public, the same as the Public fields of
    ''' the structures above.
    ''' </summary>
    Public Structure Pro
        Dim Name As String
        Dim Path As String
    End Structure

    ''' <summary>
    ''' ProjectData is a value type, so assigning it copies the fields. Its arrays are references,
    ''' however, and stay shared between the copies. Each array is Nothing until it is ReDim'd.
    ''' </summary>
    Public Structure ProjectData
        Dim Projects() As Pro
        Dim Files As ProjectFiles
        Dim Attach As Atch
        Dim Tiers() As Tier
        Dim Options As Ops
        Dim Die() As dieData
        Dim Fanout As FO
    End Structure

    Public Structure Atch
        Dim Styl As String
        Dim StylRows As Integer
        Dim StylCols As Integer
        Dim StylWidth As Long
        Dim Magin As Long
        Dim RingAttach As String
        Dim RingWidth As Long
        Dim RingCount As Integer
        Dim Ortho As Boolean
    End Structure

    Public Structure Tier
        Dim Active As Boolean
        Dim Dist As Long
        Dim Style As Boolean
        Dim Shape As Boolean
        Dim Bulge As Long
        Dim Type As String
        Dim PadOrtho As Boolean
        Dim PadW As Long
        Dim PadH As Long
        Dim EndCap As Boolean
        Dim WW As Long
        Dim W2W As Long
        Dim W2P As Long
        Dim P2P As Long
        Dim MaxLen As Long
        Dim MaxAngle As Long
        Dim RadLR As Single
        Dim RadTB As Single
        Dim DTB As Single
        Dim DLR As Single
        Dim TORLR As Single
        Dim TORTB As Single
        Dim Mils As String
    End Structure

    ''' <summary>
    ''' Each option is paired with a Change flag of the same name, so a setting and its marker must
    ''' be added or removed together.
    ''' </summary>
    Public Structure Ops
        Dim DDFill As Boolean
        Dim DDFillChange As Boolean
        Dim DDPadTxt As Boolean
        Dim DDPadTxtChange As Boolean
        Dim DDWires As Boolean
        Dim DDWiresChange As Boolean
        Dim DDDieAttach As Boolean
        Dim DDDieAttachChange As Boolean
        Dim DDDieOnly As Boolean
        Dim DDDieOnlyChange As Boolean
        Dim DDDieOrigin As Boolean
        Dim DDDieOriginChange As Boolean
        Dim DDToolTips As Boolean
        Dim DDToolTipsChange As Boolean
        Dim DDMouseWheel As Boolean
        Dim DDMouseWheelChange As Boolean
        Dim DDSound As Boolean
        Dim DDSoundChange As Boolean
    End Structure

    Public Structure FO
        Dim Clear As Boolean
        Dim Center As Boolean
        Dim Untangle As Boolean
        Dim Left As Boolean
        Dim Bottom As Boolean
        Dim Right As Boolean
        Dim Top As Boolean
        Dim All As Boolean
        Dim KeepOrder As Boolean
        Dim KeepEdge As Boolean
        Dim OverRun As Integer
        Dim Effort As Integer
        Dim PushPull As Boolean
        Dim Precision As Integer
        Dim KeepGroups As Boolean
        Dim CKDRC As Boolean
    End Structure

    ''' <summary>
    ''' Position and size for one form; the per-form instances are declared further down.
    ''' </summary>
    Public Structure FrmLoc   'Simple entry for form location info
        Dim Top As Integer
        Dim Left As Integer
        Dim Height As Integer
        Dim Width As Integer
    End Structure

    Public Structure Map   'Simple entry for CBP MAP from Die File
        Dim CBP As String
        Dim Ref As String
    End Structure

    Public Structure NL     'Simple entry for Netlist
        Dim Die As Integer
        Dim Net As String
        Dim CBP As String
        Dim SBP As String
        Dim Type As String  'WW (WireWeb),FanOut, I = Internal Jumper, J = Rout Jumper
    End Structure

    Public Structure NLS    'LIST OF NAMES IN NETLIST
        Dim Net As String
        Dim NodeCount As Integer
        Dim Component As String
        Dim Pin As String
    End Structure

    Public Structure TNL    'Temp NL File for Sorting
        Dim Net As String
        Dim ID As String
        Dim Pin As String
        Dim Index As String
        Dim Type As String
    End Structure

    ''' <summary>
    ''' The Type codes are case-sensitive: upper-case C and S mark pads and lower-case c and s mark
    ''' shapes, so a case-insensitive comparison would mix them.
    ''' </summary>
    Public Structure SelItm            'Record of selected items in order selected
        Dim Type As String      'C = CBP W = Wire S = SBP  c = circle s = Square
        Dim Indx As Integer
    End Structure

    Public Structure StitchData     'Virtual Jumpers
        Dim cbp1Pin As String
        Dim cbp1Die As Integer
        Dim cbp1Xoff As Long
        Dim cbp1Yoff As Long
        Dim cbp1x As Single
        Dim cbp1Y As Single
        Dim cbp1Edg As String       'Edge name T B L R used on dieviewer
        Dim cbp2Pin As String
        Dim cbp2Die As Integer
        Dim cbp2Xoff As Long
        Dim cbp2Yoff As Long
        Dim cbp2x As Single
        Dim cbp2Y As Single
        Dim cbp2Edg As String       'Edge name T B L R used on dieviewer
        Dim S As Boolean
    End Structure

#End Region

#Region " Lists "

    Public MainClose As Boolean
    Public SuppressLog As Boolean
    Public DaysRemaining As String
    Public MainLoad As Boolean

    ''' <summary>
    ''' DirLst is Nothing until sized, and it grows with the number of CBP layers; ReDim Preserve
    ''' keeps existing entries when it grows.
    ''' </summary>
    Public DirLst() As DirPath  'Dynamic Length for Number of CBP layers
    Public Structure DirPath
        Dim Path As String
        Dim Used As Boolean
    End Structure

    Public XPath As XP

    ' PARAMETERS for MouseButtons for MouseDown and Mouse Move Checks
    Public MouseBton As Long
    Public MouseOverCBP As Integer
    Public MouseOverSBP As Integer
    Public MouseOverDP As Boolean

    ' Global RotationAngles = sin cos tan
    Public R90 As Double                'Rotationangle 90 degrees(sin, cos, tan)

    'For Text in Tiers
    Public FontHeight As Single
    ''' <summary>
    ''' Font objects also hold GDI+ handles; replacing one without disposing the old one leaves its
    ''' handle open until finalization.
    ''' </summary>
    Public MyFont As Font
    Public MyFont2 As Font   'Smaller for Wire Length
    Public SBPtxtLen As Integer

    Public SBPSelectMode As Boolean
    Public CBPSelectMode As Boolean

    Public WireSelectMode As Boolean
    Public DieSelectMode As Boolean
    Public StitchSelectMode As Boolean
    Public EditMode As String               'CBP SBP WIRE STITCH
    Public EditDown As Boolean

    ''' <summary>
    ''' The three netlist arrays are separate, each in its own sort order, so a change to one entry
    ''' must be repeated in the others to keep them consistent.
    ''' </summary>
    Public NLL() As NL                      'TOOLS NL SORTED BY SBP INDEX
    Public NSN() As NL                      'OUTPUT NL SORTED BY NET
    Public NSR() As NL                      'OUTPUT.NL SORTED BY NET & ROWS
    Public NLStats() As NLS
    Public Structure lbdat
        Dim D As Single
        Dim Pad As Integer
        Dim Wire As Integer
        Dim DRC As Single
        Dim Dlta As Single
        Dim WRS As Boolean       'Wire Run Swapped
        Dim FanRight As Boolean
    End Structure
    Public LBD As lbdat

    Public TmpNL() As TNL                   'List Pin Names in an Array for Sort
    Public LastDieSelected As Integer
    Public CurrentDieSelected As Integer

    Public SelectList() As SelItm     'sorted by selected item
    Public TmpSelectList() As SelItm     'sorted by selected item
    Public SelectListChanged As Boolean   'True if any item is selected and live action changes look to be done
    ''' <summary>
    ''' In VB.NET the As clause applies to every name in the list, so all four are Single.
    ''' </summary>
    Public Ix1, Iy1, Ix2, Iy2 As Single    'Cached identifiers - Can hold position on Die or Pad

    ' PARAMETERS for LIQ files for Export
    Public LIQFilnFiln As String
    Public LIQFilnDate As String

    Public Project As ProjectData
    Public CurrentProject As String

    Public TTip() As TT                     'Tooltips Toggle Name and Current Status
    Public Structure TT
        Public Name As String
        Public Tip As String
    End Structure

    Public ExportMode As String             'VN VI TEX

    ''' <summary>
    ''' One flag per dialog, marking whether that dialog's close has already been logged.
    ''' </summary>
    Public DefaultCloseLogged As Boolean
    Public TiersCloseLogged As Boolean
    Public AttachCloseLogged As Boolean
    Public ProjectCloseLogged As Boolean
    Public PadPropCloseLogged As Boolean
    Public AssignCloseLogged As Boolean
    Public FanoutClosedLogged As Boolean
    Public SelectClosedLogged As Boolean
    Public ExportLIQClosedLogged As Boolean
    Public SplitClosedLogged As Boolean
    Public StitchClosedLogged As Boolean
    Public EscKey As Boolean
    Public Zorder As String
    ''' <summary>
    ''' One position record per form, holding Top, Left, Height and Width.
    ''' </summary>
    Public PadPropLoc As FrmLoc
    Public TierPropLoc As FrmLoc
    Public ProjectPropLoc As FrmLoc
    Public FanoutPropLoc As FrmLoc
    Public DefaultPropLoc As FrmLoc
    Public AttachPropLoc As FrmLoc
    Public AssignPropLoc As FrmLoc
    Public SelectPropLoc As FrmLoc
    Public ViewFileLoc As FrmLoc
    Public ExportLIQLoc As FrmLoc
    Public SplitLoc As FrmLoc
    Public StitchLoc As FrmLoc
    Public DVLoc As FrmLoc
    Public DVOnTop As Boolean
    Public WBLoc As FrmLoc
    Public DXFLoc As FrmLoc

    Public XC() As String                    'Cross Check COmmand for LogGrid
    Public XC2() As String                   'Cross Check Logsetting

#End Region

    Public PoffX As Single      'Pad Offsets For Pads
    Public PoffY As Single
    Public Rot As Single        'Rotation In Degrees
    Public Origin As APIPOINT
    Public OldPoint As APIPOINT
    Public NewPoint As APIPOINT
    Public HW As Single
    Public HH As Single
    Public ZXoff As Single      'Z Pad location for ZoomIn
    Public ZYoff As Single

#Region " Objects "

    ''' <summary>
    ''' The Graphics object, pens and brushes below are Nothing until assigned, and each holds a
    ''' GDI+ handle until it is disposed.
    ''' </summary>
    Public myGraphics As Graphics

    Public bluePen As New Pen(Color.Blue)
    Public blackPen As New Pen(Color.Black)
    Public greenPen As New Pen(Color.Green)
    Public yellowPen As New Pen(Color.Yellow)
    Public whitePen As New Pen(Color.White)
    Public redPen As New Pen(Color.Red)
    Public cyanPen As New Pen(Color.Cyan)
    Public grayPen As New Pen(Color.Gray)

    Public blueBrush As New SolidBrush(Color.Blue)
    Public blackBrush As New SolidBrush(Color.Black)
    Public greenBrush As New SolidBrush(Color.Green)
    Public yellowBrush As New SolidBrush(Color.Yellow)
    Public whiteBrush As New SolidBrush(Color.White)
    Public redBrush As New SolidBrush(Color.Red)
    Public cyanBrush As New SolidBrush(Color.Cyan)
    Public grayBrush As New SolidBrush(Color.Gray)

#End Region

#Region " Pad View Variables "

    Public Pts(3) As PointF
    ''' <summary>
    ''' All six are Single, as in every comma list in this region.
    ''' </summary>
    Public StartX, EndX, StartY, EndY, CurX, CurY As Single
    Public LastX, LastY As Single
    Public WorldX, WorldY As Single
    Public PStartX, PEndX, PStartY, PEndY, PCurX, PCurY As Single

    Public Pa As Point   ' the 4 sides of a square (Used in Window Select)
    Public Pb As Point
    Public Pc As Point
    Public Pd As Point
    Public DPoints(3) As Point    ' Outline of Die for DieMove

    ''' <summary>
    ''' All three are Boolean.
    ''' </summary>
    Public Ctrl, Shift, Alt As Boolean
    Public Key As Char
    Public ZoomState As Integer
    Public Enum Tools
        Pan = 0
    End Enum
    Public LastZoomState As Integer
    Public Measure As Boolean
    Public Snap As Boolean
    Public CmdPtr As Integer                'Current Postion in Command History

    ''' <summary>
    ''' Assigning one of these arrays to another shares the same elements. An independent copy needs
    ''' Clone or Array.Copy, which copies the structure values field by field.
    ''' </summary>
    Public Pad() As padData          'Indexed by CBP Index
    Public TmpPad() As padData
    Public Stitch() As StitchData    'Virtual Jumpers
    Public TmpStitch() As StitchData
    Public TTmpStitch() As StitchData
    Public WorldSF As Single

    Public ZF As Single     'Zoom factor
    Public Xoff As Single
    Public Yoff As Single
    Public PicW As Single
    Public PicH As Single
    Public DPCX As Single   'Die Picture Center point Used as Offset
    Public DPCY As Single


    Public CanvasW As Single
    Public CanvasH As Single

#End Region

#Region " Fan Out "

    Public WorkPath As String
    Public EndLIQ As Boolean    'End of File while Reading LIQ file

    Public Pause As Boolean     'A command was either auto-paused at Factor Loop or PauseLIQ was selected
    Public NextStep As Boolean  'Run the Next Step of the Command
    Public Running As Boolean   'The Command is Active
    Public Abort As Boolean     'Jump to the abort point
    Public FanOutInProgress As Boolean  'At the same time, while the FanOutProgressForm is open

    ''' <summary>
    ''' Values run 0 to 3, where 3 stands for 1 and 2 together, meaning both reports.
    ''' </summary>
    Public PrintMode As Integer     '0=none set 1=Dialogreport 2=DataGridReport 3=Both
    Public Enum PrintTypeOPTN
        PRINTER_ = 0
        FILE_ = 1
        FILE_AND_VIEW = 2
    End Enum
    Public NoWires As Boolean      'Can't Make Report if no Wires
    Public PrintFlag As Boolean
    Public PrintErr As Boolean

    Public MaxTier As Integer       'The maximum Tier Number
    Public MaxTierD As Single       'Distance from center to curent tier

    Public TierR(3) As Single    'Distance from the CBP to the Center

    Public AutoFind As Boolean      'Set the true if Going into Autofind mode
    Public AutoFindApply As Boolean 'Set to True if Moving a factor to minimize crossovers

    Public LCProg As Integer    'LastCommand in progress
    Public LCProgL As Integer    'LastCommand in progress
    Public LCProgB As Integer    'LastCommand in progress
    Public LCProgR As Integer    'LastCommand in progress
    Public LCProgT As Integer    'LastCommand in progress

#End Region

    Public MaxNetLen As Integer    'The length of the longest net in the long name Wnn 

    ''' <summary>
    ''' Both KeyValid and Demo are Boolean.
    ''' </summary>
    Public KeyValid, Demo As Boolean
    Public DemoExpired As Boolean
    Public BorderWidth As Integer

    Public UseWith As String        'Projects to use from ProjectSettings tiers boundarys Attach Etc.

    Public EDWinNos As Boolean
    Public MapNo As Integer     'Used When Building Pad Tabs for Fiel Map

    Public MapCBP() As Map

    Public ReloadLIQ As Boolean

    Public MaxError As Single    'Maximum Error in LIQ file
    Public MaxErrorCount As Integer
    Public MaxLastError As Double
    Public MinError As Single    'Minimum Error in LIQ file
    Public MinErrorCount As Integer
    Public MinLastError As Double

    Public OverrunLeft() As Single        'Pad Overrun
    Public OverrunRight() As Single        'Pad Overrun Wires

    Public ZS As Integer            'Zoom Scaler For SQL
    Public ZStartX As Integer       'Value for SQL Screen offsets
    Public ZStartY As Integer

    Public ZPStartX As Integer      'Added to tell it where the pre zoomed location is in pixels
    Public ZPStartY As Integer

    Public TailLong As String
    Public TailShort As String
    Public TailRun As String
    Public TailErr As String

    'Last Days on Wait from Check Access
    Public LastWaitTime As String
    Public FKeys(11) As String

    Public LogAsComment As Boolean

    Public Tmps() As String

End Module
