Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.InteropServices

''' <summary>
''' The state the views share: the picture and its adjustments, the folder slots and the
''' settings in force.
''' </summary>
Public Module AppState

    Public Const SlotCount As Integer = 9
    Public Const MaxFolders As Integer = SlotCount
    Public Const DefaultGamma As Single = 1
    Public Const DefaultSaturation As Single = 1

    Public Enum ToolMode
        SingleView
        SideBySide
        AboveBelow
        Magnify
        Ruler
        GridMaster
        Awo
        SetHorVertRect
    End Enum

    Public CurrentToolMode As ToolMode = ToolMode.SingleView

#Region "Picture"

    ''' <summary>The picture as it was read.</summary>
    Public SourceBitmap As Bitmap
    ''' <summary>The unprocessed picture, set in a square canvas so that it can turn.</summary>
    Public DisplayImage As Bitmap
    ''' <summary>DisplayImage with the effects applied: what the main view paints.</summary>
    Public CanvasImage As Bitmap
    Public CurrentFilePath As String = ""
    ''' <summary>Where the picture sits inside its square canvas.</summary>
    Public RotationOffset As Point
    ''' <summary>Where the picture came from: a file named on the command line.</summary>
    Public SourceTag As String = "file"

    Public IsHFlipped As Boolean = False
    Public IsVFlipped As Boolean = False
    Public ZoomFactor As Single = 1
    Public RotationAngle As Single = 0
    Public ContrastAmount As Single = 0
    Public GammaAmount As Single = DefaultGamma
    Public ContrastThreshold As Single = 1
    Public ManualThreshold As Single = 0.5!
    Public Brightness As Single = 1
    Public Saturation As Single = DefaultSaturation
    Public EffectLevel As Integer = 1
    Public TonalEnabled As Boolean = False
    Public ContrastCurveEnabled As Boolean = False
    Public ChannelCount As Integer = 0
    Public ChannelOutputs(5) As String
    Public SuppressStatusUpdate As Boolean = False
    Public IsRenderDeferred As Boolean = False

    ''' <summary>The fill of the canvas around the picture, and whether a copy or a PNG save keys it out.</summary>
    Public Class BackgroundOptions
        Public EmptyColorR As Integer
        Public EmptyColorG As Integer
        Public EmptyColorB As Integer
        Public MakeTransparent As Boolean
    End Class

    Public BackgroundSettings As New BackgroundOptions

    Public ReadOnly Property EmptyColor As Color
        Get
            Return Color.FromArgb(BackgroundSettings.EmptyColorR, BackgroundSettings.EmptyColorG, BackgroundSettings.EmptyColorB)
        End Get
    End Property

    ''' <summary>Writes the caption onto the image; an empty caption leaves it as it is.</summary>
    Public Sub RenderImage(ByVal image As Image, ByVal caption As String)
        If image Is Nothing OrElse caption = "" Then Exit Sub
        Using g As Graphics = Graphics.FromImage(image)
            g.DrawString(caption, SystemFonts.DefaultFont, Brushes.White, 4, 4)
        End Using
    End Sub

    Public Sub FlushMemory()
        GC.Collect()
    End Sub

    ''' <summary>The pixels of the bitmap as 32bpp ARGB values, row after row.</summary>
    Friend Function ReadPixels(ByVal bitmap As Bitmap) As Integer()
        Dim data As BitmapData = bitmap.LockBits(New Rectangle(0, 0, bitmap.Width, bitmap.Height), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
        Dim pixels(bitmap.Width * bitmap.Height - 1) As Integer
        Marshal.Copy(data.Scan0, pixels, 0, pixels.Length)
        bitmap.UnlockBits(data)
        Return pixels
    End Function

    Friend Sub WritePixels(ByVal bitmap As Bitmap, ByVal pixels() As Integer)
        Dim data As BitmapData = bitmap.LockBits(New Rectangle(0, 0, bitmap.Width, bitmap.Height), ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb)
        Marshal.Copy(pixels, 0, data.Scan0, pixels.Length)
        bitmap.UnlockBits(data)
    End Sub

    ''' <summary>The smallest rectangle that holds every pixel not of EmptyColor; the whole bitmap when there is none.</summary>
    Public Function GetFrameRect(ByVal bitmap As Bitmap) As Rectangle
        Dim pixels() As Integer = ReadPixels(bitmap)
        Dim empty As Integer = EmptyColor.ToArgb()
        Dim left As Integer = bitmap.Width, top As Integer = bitmap.Height, right As Integer = -1, bottom As Integer = -1
        For y As Integer = 0 To bitmap.Height - 1
            For x As Integer = 0 To bitmap.Width - 1
                If pixels(y * bitmap.Width + x) <> empty Then
                    left = Math.Min(left, x) : right = Math.Max(right, x)
                    top = Math.Min(top, y) : bottom = Math.Max(bottom, y)
                End If
            Next
        Next
        If right < 0 Then Return New Rectangle(0, 0, bitmap.Width, bitmap.Height)
        Return Rectangle.FromLTRB(left, top, right + 1, bottom + 1)
    End Function

    ''' <summary>
    ''' Tells whether the picture was reduced to black and white and to grey: every pixel not of
    ''' EmptyColor is black or white, or has equal red, green and blue.
    ''' </summary>
    Public Sub CheckAppliedFilters(ByVal bitmap As Bitmap, ByRef isBlackAndWhite As Boolean, ByRef isGrey As Boolean)
        Dim empty As Integer = EmptyColor.ToArgb()
        isBlackAndWhite = True : isGrey = True
        For Each pixel As Integer In ReadPixels(bitmap)
            If pixel = empty Then Continue For
            Dim c As Color = Color.FromArgb(pixel)
            If c.R <> c.G OrElse c.G <> c.B Then
                isBlackAndWhite = False : isGrey = False : Exit For
            End If
            If c.R <> 0 AndAlso c.R <> 255 Then isBlackAndWhite = False
        Next
    End Sub

    Public Const SaveAsFilter As String = "Bitmap (*.bmp)|*.bmp|EMF (*.emf)|*.emf|EXIF (*.exif)|*.exif|GIF (*.gif)|*.gif|Icon (*.ico)|*.ico|JPEG (*.jpg;*.jpeg)|*.jpg;*.jpeg|PNG (*.png)|*.png|TIFF (*.tif;*.tiff)|*.tif;*.tiff|WMF (*.wmf)|*.wmf"
    ''' <summary>SaveAsFilter after one empty entry, so that index 2 holds the pattern of filter 1, 4 that of filter 2, and so on.</summary>
    Public Const SaveAsExtensions As String = "|" & SaveAsFilter
    Public ReadOnly SupportedExtensions() As String = {".bmp", ".emf", ".exif", ".gif", ".ico", ".jpg", ".jpeg", ".png", ".tif", ".tiff", ".wmf"}

#End Region

#Region "Magnifier"

    ''' <summary>The screen magnifier: the program named magnify on the PATH.</summary>
    Public Const MagnifierPath As String = "magnify"

    Public Function IsMagnifierOpen() As Boolean
        Return Process.GetProcessesByName(MagnifierPath).Length > 0
    End Function

    Public Sub CloseMagnifier()
        MessageService.CloseProgram(MagnifierPath)
    End Sub

#End Region

#Region "Folders and settings"

    ''' <summary>The folder of each slot, 1 to FolderCount; an empty string for a slot with none.</summary>
    Public Folders(MaxFolders) As String
    Public FolderCount As Integer = 0
    Public TreesHidden As Boolean = False
    Public AllowMultiSelect As Boolean = False
    ''' <summary>The tag of the node that opens the folder dialog.</summary>
    Public Const NewFolderTag As String = "<browse>"
    Public SettingsLocation As Point

    Public Sub ClearFolders(ByVal keepCount As Boolean)
        For ctr As Integer = 0 To MaxFolders
            Folders(ctr) = ""
        Next
        If Not keepCount Then FolderCount = 0
    End Sub

    ''' <summary>Fills the tree with the browse node and, under it, the folder with its subfolders.</summary>
    Public Sub LoadFolderTree(ByVal folder As String, ByVal tree As TreeView, ByVal expandFolder As Boolean)
        tree.Nodes.Clear()
        Dim root As TreeNode = tree.Nodes.Add("Browse...")
        root.Tag = NewFolderTag
        If folder <> "" Then AddFolderNode(root, folder, expandFolder)
    End Sub

    Private Sub AddFolderNode(ByVal root As TreeNode, ByVal folder As String, ByVal expandFolder As Boolean)
        Dim node As TreeNode = root.Nodes.Add(GetProfileName(folder))
        node.Tag = folder
        For Each subFolder As String In Directory.GetDirectories(folder)
            node.Nodes.Add(Path.GetFileName(subFolder)).Tag = subFolder
        Next
        root.Expand()
        If expandFolder Then node.Expand()
    End Sub

    Public Sub BrowseForFolder(ByVal tree As TreeView)
        Using dialog As New FolderBrowserDialog
            If dialog.ShowDialog() = DialogResult.OK Then LoadFolderTree(dialog.SelectedPath, tree, True)
        End Using
        ' The browse node is left unselected, so that the next click on it selects it again.
        tree.SelectedNode = Nothing
    End Sub

    ''' <summary>Each OK of the folder dialog adds one more folder under the browse node; Cancel ends.</summary>
    Public Sub BrowseForFolders(ByVal tree As TreeView)
        Using dialog As New FolderBrowserDialog
            Do While dialog.ShowDialog() = DialogResult.OK
                AddFolderNode(tree.Nodes(0), dialog.SelectedPath, True)
            Loop
        End Using
        tree.SelectedNode = Nothing
    End Sub

    Public Function GetProfileName(ByVal folder As String) As String
        Return Path.GetFileName(folder.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar))
    End Function

    ''' <summary>The state follows the saved settings.</summary>
    Public Sub ApplySettings()
        AllowMultiSelect = My.Settings.AllowMultiSelect
        BackgroundSettings.EmptyColorR = My.Settings.EmptyColorR
        BackgroundSettings.EmptyColorG = My.Settings.EmptyColorG
        BackgroundSettings.EmptyColorB = My.Settings.EmptyColorB
        BackgroundSettings.MakeTransparent = My.Settings.MakeTransparent
    End Sub

#End Region

End Module
