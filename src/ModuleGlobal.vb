' Holds the program's shared state as module-level fields: form instances, the current and working
' bitmaps, drawing colours and options, fixed-size arrays for markup items and backups, folder
' paths and image-encoder settings. Other modules read and write these fields directly with no
' locking, so the order of calls decides which values are current. ModuleFlooding, for example,
' copies img into temp, replaces temp and gt, and may change outputbits.
Imports System
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Bitmap
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Drawing.Imaging
Imports Tiff2Pdf
Imports System.Windows.Media.Imaging
Imports BitMiracle.LibTiff.Classic

Module ModuleGlobal

    ''' <summary>
    ''' Because it has an initializer, frminvisible is built when the module is first used; the
    ''' other form fields stay Nothing until assigned.
    ''' </summary>
    Public frminvisible As New FormInvisibleCrop
    Public wincolor As Color = Color.FromArgb(255, 237, 237, 237)

    'insert paste
    Public insertimage As Bitmap = Nothing
    Public orig_insertimage As Bitmap = Nothing
    Public gii As Graphics = Nothing
    Public whiteness As Boolean = False
    Public lastopacity As Single = 100

    Public licensecode As String = ""
    Public preregistered As String = ""
    Public lastrotationangle As Integer = 0

    ''' <summary>
    ''' Binding to the ANSI entry ShellExecuteA means the strings are marshalled as ANSI text. By
    ''' the Windows convention, a return value above 32 means success.
    ''' </summary>
    Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" _
       (ByVal hwnd As Integer, ByVal lpOperation As String, _
       ByVal lpFile As String, ByVal lpParameters As String, _
       ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

#Region "Frames processing"
    ''' <summary>
    ''' Both encoders are built from the GUIDs of the SaveFlag and Compression categories.
    ''' encParamsAddFrame has two empty parameter slots and encParamsCloseFrame has one, and each
    ''' slot must be filled before use.
    ''' </summary>
    Public encSave As System.Drawing.Imaging.Encoder = New System.Drawing.Imaging.Encoder(System.Drawing.Imaging.Encoder.SaveFlag.Guid)
    Public encCompress As System.Drawing.Imaging.Encoder = New System.Drawing.Imaging.Encoder(System.Drawing.Imaging.Encoder.Compression.Guid)
    Public encParamsAddFrame As New System.Drawing.Imaging.EncoderParameters(2)
    Public encParamsCloseFrame As New System.Drawing.Imaging.EncoderParameters(1)
    Public oFDimension As System.Drawing.Imaging.FrameDimension
    Public codec_info As ImageCodecInfo
    Public codecinfo As ImageCodecInfo
    Public encParamsMulti As EncoderParameters
    Public eps As EncoderParameters
#End Region

    Public imgx As Image
    ''' <summary>
    ''' img is the source bitmap that RenderTransparent copies into temp.
    ''' </summary>
    Public img As Bitmap
    Public bitmapStream As FileStream
    Public thumb_w As Integer
    Public thumb_h As Integer
    Public sq As Integer
    Public sq1 As Integer
    Public sq2 As Integer
    Public operationtype As String = ""
    Public cmd As String
    Public suspend As Boolean
    Public nrpages As Integer
    Public currentpage As Integer

#Region "globals"
    Public demoversion As Boolean
    Public frmMain As Form1
    Public frmMarkupOptions As FormMarkupOptions
    Public frmtextinput As FormTextInput
    Public frmBarcode As FormBarcode
    Public frmresize As FormResize
    Public frmcurb As FormCurbedText
    Public frmMessage As FormMessage
    Public frmsetup As FormSetup
    Public frmapps As FormApps
    Public frmCrop As FormCrop
    Public MagRect As Rectangle
    Public MagRatio As Single
    Public frmShapes As FormShapes
    Public frmAdj As FormAdjustment
    Public frmMarkup As FormMarkup
    Public frmConfirmation As FormConfirmation
    Public frmundo As FormUndo
    Public frmrotation As FormRotation
    Public frmInput As FormInput
    Public frmHelp As FormHelp
    Public frmFileOpen As FormFileOpen
    Public frmFileOpenSimple As FormFileOpenSimple
    Public frmWindowSize As FormWindowSize
    Public MagImg As Bitmap
    Public frmScreen As FormScreenvb
    Public screenworkingareawidth As Integer
    Public screenworkingareaheight As Integer
    Public MainFont As Font
    Public AppA As String
    Public AppB As String
    Public AppC As String
    Public AppD As String
    Public AppE As String
    Public Colorlines As Color = Color.Black
    Public ColorRedact As Color = Color.Black
    Public ColorText As Color = Color.Black
    Public ColorHighlight As Color = Color.Yellow
    Public ColorFlooding As Color = Color.White
    Public LineThickness As Integer = 3
    Public HighlightText As Boolean = False
    Public OCRLanguage As String = "ENG"
    Public Pointscrolllock As Point
    Public WMOpacity As Boolean = False
    Public WMSize As Boolean = False
    Public WMStyle As Boolean = False
    Public SizeMode As Integer = 0
    ''' <summary>
    ''' temp is the working bitmap that both RenderTransparent and Flooding replace. gt is a
    ''' Graphics on it, which RenderTransparent disposes and sets to Nothing.
    ''' </summary>
    Public temp As Bitmap
    Public gt As Graphics
    Public gpb As Graphics
    Public msg100 As String = ""
    Public App5switch As String = ""
    Public helpmessage As String = ""
    Public lastMousex As Integer
    Public lastMouseY As Integer
    Public thumbsenabled As Boolean = True

#End Region

#Region "Arrays"

    'new
    Public lastresolutiontext As String = ""
    Public shapetype As Integer = 0

    ''' <summary>
    ''' The bounds of -1 make this an empty two-dimensional array rather than Nothing, so its Length
    ''' is 0 and GetUpperBound returns -1.
    ''' </summary>
    Public pages_data(,) As Single = New Single(-1, -1) {}
    'MARKUP Elements
    Public maxcolor As Integer = 0 'for colorbalance/contrast
    ''' <summary>
    ''' Assigning Nothing to a Boolean gives False.
    ''' </summary>
    Public syscompatible As Boolean = Nothing 'for colorbalance/contrast capability

    ''' <summary>
    ''' Each markup array has upper bound 199, so the item arrays share indices 0 to 199, and an
    ''' item index must stay below 200.
    ''' </summary>
    Public mBubble(199) As Point
    Public mRects(199) As Rectangle
    Public mPaths(199) As GraphicsPath
    Public mColors(199) As Color 'line color
    Public mOptions(199) As String 'line type, shape information and #CCCC for filling color
    Public mText(199) As String
    Public mRegions(199) As Region
    ''' <summary>
    ''' 200 rows of 19 Single values each, indexed 0 to 18.
    ''' </summary>
    Public mArray(199, 18) As Single
    Public mImage(199) As Bitmap
    Public mImagebackup(199) As Bitmap
    Public mFonts(199) As Font
    Public mvalidate(199) As Boolean

    ''' <summary>
    ''' 200 slots, indexed 0 to 199.
    ''' </summary>
    Public backupfiles(199) As Bitmap

    Public mCount As Integer = 0
    Public mCount_backuplastUndo As Integer = 0
    Public mCount_backuplastSave As Integer = 0

    Public currentitem As Integer = 0
    Public activeframe As Boolean = False
    ''' <summary>
    ''' markuphits has 10 entries and reg has 5.
    ''' </summary>
    Public markuphits(9) As Integer
    Public reg(4) As Region
    Public panning As Boolean = False

#End Region

#Region "Paths"

    'added option for multipages  Nov 2013
    Public sourcebits As Integer = 24
    ''' <summary>
    ''' outputbits starts at 24; Flooding raises it back to 24 after a fill with an intermediate
    ''' channel value.
    ''' </summary>
    Public outputbits As Integer = 24
    Public backup_current As Integer = 0
    Public backup_max As Integer = 0
    Public backup_max_pre As Integer = 0
    ''' <summary>
    ''' 10 by 5 flags, indexed (0-9, 0-4).
    ''' </summary>
    Public lastcheckboxsetting(9, 4) As Boolean
    Public cm As Single = 1
    Public lastbarcodetext As String = ""

    Public textrecall1 As String = ""
    Public textrecall2 As String = "SAMPLE"
    Public textrecall3 As String = "Hello World Sample Text"
    Public multilinetext As Boolean = False

    Public mMove As Boolean = False
    Public imagefilename As String = ""
    ''' <summary>
    ''' Upper bound 5 gives six entries.
    ''' </summary>
    Public arrayrecentfiles(5) As String
    Public currentfile As String = ""
    Public cursor_pencil As Cursor
    Public cursor_pick As Cursor
    Public cursor_path As Cursor
    Public cursor_eraser As Cursor
    Public cursor_flood As Cursor
    Public drawingpen As Pen
    Public linepath As GraphicsPath
    Public freehandpath As GraphicsPath
    Public freehandpath2 As GraphicsPath
    Public pathadjustmentframedrawn As Boolean = False
    Public lastangle As Single = 0
    Public displaysize As String = "size_actual"
    Public ratiox As Single
    Public ratioy As Single
    Public rez_x As Single
    Public rez_y As Single
    Public img_w As Integer
    Public img_h As Integer
    Public srcrect As Rectangle
#End Region

#Region "Other"

    Public mDragOffset As Point
    Public dragrect As RectangleF
    Public showredmessage As Boolean = True
    Public newinsert As Integer = 0
    Public chordlength As Integer

    Public sourcefile As String
    Public tempsourcefile As String = ""
    Public TiffdecoderON As Boolean = False
    Public tempsourcefile2 As String = ""

    Public filesaved As Boolean = True
    Public save2sourcefolder As Boolean = False
    Public tempfolder As String
    Public tempfolderpages As String
    Public tempfoldertemp As String
    Public tempfoldermultipage As String
    Public xmlfolder As String
    Public xmlfolder2 As String
    Public copypastemethod As String = ""
    Public excluderecentfiles As Boolean = False

    Public resolutionlastcopy As Integer = 96
    Public widthlastcopy As Integer = 0
    ''' <summary>
    ''' Declared without a size, so restores is Nothing until assigned, and reading its Length
    ''' before then throws.
    ''' </summary>
    Public restores() As Integer

    Public screenshot As Bitmap = Nothing
    Public centeredcrop As Boolean = False

    Public lasthit As Integer = 0
    Public resizewidth As Integer = 0
    Public resizeheight As Integer = 0
    Public cropspecWidth As Single = 0
    Public cropspecHeight As Single = 0
    Public cropspecRes As Integer = 300
    Public cropspecCm As Boolean = False

#End Region

    Public animatedGif As Boolean = False

End Module
