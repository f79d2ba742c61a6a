Partial Public NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    Dim isPaintSuspended As Boolean = True
    Dim isRefreshPending As Boolean = False


    ''' <summary>
    ''' VB arrays take an upper bound, so this holds AppState.SlotCount + 1 slots, e.g. 10 when SlotCount is 9.
    ''' </summary>
    Dim itemSlots(AppState.SlotCount) As ItemSlot
    Dim captionText As String = Localizer.cfi(-1204998488)
    Dim statusText As String = Localizer.cfi(-1204998526)
    Dim fitLockCount As Integer = 0
    Dim panLockCount As Integer = 0
    ''' <summary>
    ''' Upper bound 2 gives three points, indexes 0 to 2.
    ''' </summary>
    Dim selectionPoints(2) As Point
    Dim previousPoints(2) As Point
    Dim isSelecting As Boolean = False
    Dim isMoving As Boolean = False
    Dim selectCursor As Cursor = Cursors.Cross
    Dim isSelectCursorSet As Boolean = False
    Dim moveCursor As Cursor = Cursors.Cross
    Dim isMoveCursorSet As Boolean = False
    Public activeIndex As Integer = 0
    Public isBusy As Boolean = False
    Public isClosing As Boolean = False
    Public isReloading As Boolean = False
    Dim dragStart As Point = New Point(0, 0)
    Dim imageOffset As Point = New Point(0, 0)
    Public isPanActive As Boolean = False
    Public isWaiting As Boolean = False
    Public isPanDisabled As Boolean = False
    Public expandedPanelWidth As Integer = 86
    Dim isPanelExpanded As Boolean = True
    ''' <summary>
    ''' Starts at -1, which matches no array index.
    ''' </summary>
    Dim selectedIndex As Integer = -1
    Dim isLayoutUpdating As Boolean = False
    Dim isHoldWaiting As Boolean = False
    Dim lockObject As New Object
    Dim dragPoints(2) As Point
    Dim overlayEnabled As Boolean = False
    Dim overlayLocked As Boolean = False

    Sub New()

        InitializeComponent()


        ' Sees every message posted to this thread's queue before any control gets it, and keeps a
        ' reference to this form until RemoveMessageFilter is called.
        Application.AddMessageFilter(Me)

    End Sub

    Dim slotPositions(AppState.SlotCount) As Point

End Class
