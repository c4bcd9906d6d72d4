' A Windows Forms window class that keeps a large set of private instance fields: points, flags,
' counters, bitmaps, graphics objects, pens and preallocated arrays. Other members share these
' fields between calls. The constructor builds the form through InitializeComponent. Dispose
' releases the component container before the base form cleans up. The panel, picture boxes, print
' document, context menus, menu items and image list are declared WithEvents, so handlers written
' with Handles clauses follow whichever object is assigned to each field. Only screenwidth and
' screenheight are Public; every other field declared with Dim is private to the form.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Dim xx As Integer
    Dim yy As Integer
    Dim endpoint As Point
    Dim endpoint2 As Point
    Dim startpoint As Point
    Dim startpoint2 As Point
    Dim rect As Rectangle
    Dim result As Integer
    Dim iteration As Integer = 0
    Dim iszoom As Boolean = False
    Dim displayscale As Single
    ''' <summary>
    ''' An upper bound of 0 gives exactly one element, index 0, which starts as Nothing, so adding
    ''' entries requires ReDim.
    ''' </summary>
    Dim arrayfiles(0) As String
    Dim currentnextprior As Integer
    Dim appname As String
    Dim printedcopies As Integer
    Dim printedpages As Integer
    Dim cumprintedpages As Integer
    Dim currentthumb As Integer
    ''' <summary>
    ''' These two are Public, so code outside the form can read and set them directly.
    ''' </summary>
    Public screenwidth As Integer
    Public screenheight As Integer
    Dim recentfile_off As Integer
    Dim lastdir_save As String
    Dim lastdir_open As String
    Dim markertop1 As Integer
    Dim markertop2 As Integer
    Dim drag_startx As Integer
    Dim drag_starty As Integer
    Dim header As Integer
    ''' <summary>
    ''' statbar is the only size field with a starting value, 22; the other Integer fields start at
    ''' 0.
    ''' </summary>
    Dim statbar As Integer = 22
    ''' <summary>
    ''' An upper bound of 9999 gives 10000 slots, all Nothing until assigned; each Bitmap stored
    ''' here holds GDI+ resources until it is disposed.
    ''' </summary>
    Dim thumbs(9999) As Bitmap
    Dim mainformactive As Boolean
    Dim ptadj As Point
    Dim bmp_crop As Bitmap
    Dim gc As Graphics
    Dim lastwindowsize As Size
    Dim thumbnails_on As Boolean
    Dim regcode As String
    Dim frmsave As FormSave
    Dim arrowdirection As Point
    Dim DragAction As Boolean = False
    Dim dragstart As New Point
    Dim lastdrag As New Point
    Dim newlinefrom As PointF
    Dim newlineto As PointF
    Dim p2s As Point
    Dim freehandpoint As Point
    Dim pointmousedown As Point
    Dim newbmp As Bitmap
    Dim gn As Graphics
    Dim lastfilterstring As String
    Dim Paint_Pen As Pen
    Dim Paint_Pen2 As Pen
    Dim Paint_brush As SolidBrush
    Dim pointautoscroll As Point
    Dim xmlread As Boolean = False
    Dim curved_bmp As Bitmap
    Dim curved_midpt As Point
    Dim pnLine As Pen
    Dim tempbitmap As Bitmap
    Dim img_print As Bitmap = Nothing
    Dim pgs_print As Integer
    Dim filename_print As String
    Dim bdr1 As Boolean = False
    Dim bdr2 As Boolean = False
    ''' <summary>
    ''' Both pens are 3 pixels wide and fully opaque (alpha 255), and each form instance creates its
    ''' own pair when it is constructed.
    ''' </summary>
    Dim pn2 As New Pen(Color.FromArgb(255, 240, 240, 240), 3)
    Dim pn1 As New Pen(Color.FromArgb(255, 51, 153, 255), 3)
    ''' <summary>
    ''' Starts as the literal text "none" rather than Nothing, so string comparisons against it work
    ''' before it is first assigned.
    ''' </summary>
    Dim hasrecentfiles As String = "none"
    Dim switcharg As String
    Dim firstuse As Boolean = True
    Dim markuphasbeenrun As Boolean = False
    Dim mousedownblocked As Boolean = False
    Dim win_width As Integer = 0
    Dim win_height As Integer = 0
    Dim win_left As Integer = 0
    Dim win_top As Integer = 0
    Dim winstate As Integer = 0
    Dim colorpickmethod As String = ""
    ''' <summary>
    ''' Bounds of 9999 by 9999 give 10000 × 10000 = 100,000,000 Integer elements, about 400 MB at 4
    ''' bytes each. Field initializers run as part of construction, so this memory is claimed as
    ''' soon as the form is created.
    ''' </summary>
    Dim arr(9999, 9999) As Integer
    Dim bmpdespeck As Bitmap = Nothing


#Region " Windows Form Designer generated code "

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Field initializers above, including the pens and arrays, run before InitializeComponent is
    ''' called here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' When disposing is False, which is the finalizer path, managed objects such as the components
    ''' container are left alone and only the base cleanup runs.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Each WithEvents field is Nothing until assigned; assigning a new object detaches
    ''' Handles-bound handlers from the old one and attaches them to the new one.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Page1 As System.Windows.Forms.PictureBox
    Friend WithEvents Page2 As System.Windows.Forms.PictureBox
    Friend WithEvents Page3 As System.Windows.Forms.PictureBox
    Friend WithEvents Page4 As System.Windows.Forms.PictureBox
    Friend WithEvents Page5 As System.Windows.Forms.PictureBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PririRiaWebSiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BlurToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DarkenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BrightenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStripFile As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecentFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NextFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PriorFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RestoreEditsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyFileNameToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenBlankSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageDriverToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Recent1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Recent2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Recent3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Recent4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStripCopy As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyPasteAdvancedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Recent5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Recent6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageListMenu As System.Windows.Forms.ImageList

#End Region

End Class
