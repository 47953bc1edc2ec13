' Stand-in for the ObjectListView library (namespace BrightIdeasSoftware), which no registry here
' serves. Written from DB Editor's callers: a ListView that shows one row per model, filters,
' finds rows and drags models between lists. Only the members the program calls are here.

Public Delegate Function AspectGetterDelegate(rowObject As Object) As Object
Public Delegate Function ImageGetterDelegate(rowObject As Object) As Object

Public Enum DropTargetLocation
    None
    Background
    Item
    AboveItem
    BelowItem
End Enum

Public Class OLVColumn
    Inherits ColumnHeader

    Public Property AspectName As String
    Public Property AspectGetter As AspectGetterDelegate
    Public Property ImageGetter As ImageGetterDelegate
    Public Property Renderer As FlagRenderer

    ''' <summary>The cell's text for a model: the getter's value, else the named property's.</summary>
    Public Function GetText(model As Object) As String
        Dim value As Object = Nothing
        If AspectGetter IsNot Nothing Then
            value = AspectGetter(model)
        ElseIf Not String.IsNullOrEmpty(AspectName) Then
            Dim member = model.GetType().GetProperty(AspectName)
            If member IsNot Nothing Then
                value = member.GetValue(model, Nothing)
            Else
                Dim field = model.GetType().GetField(AspectName)
                If field IsNot Nothing Then value = field.GetValue(model)
            End If
        End If
        ' The library's FlagRenderer draws one image for each set flag. This stub instead writes
        ' the keys of the set flags as the cell text, joined by spaces, so a value with three
        ' matching bits shows as "HD lock skip".
        If Renderer IsNot Nothing Then Return Renderer.GetText(value)
        Return If(value Is Nothing, "", value.ToString())
    End Function
End Class

''' <summary>Shows each flag whose bit is set in the cell's integer value; the art is blank, so by its key.</summary>
Public Class FlagRenderer
    Private ReadOnly flags As New List(Of KeyValuePair(Of Integer, String))

    Public Sub Add(bit As Object, imageKey As String)
        flags.Add(New KeyValuePair(Of Integer, String)(CInt(bit), imageKey))
    End Sub

    Public Function GetText(value As Object) As String
        If value Is Nothing Then Return ""
        Dim bits = CInt(value)
        Dim shown As New List(Of String)
        For Each flag In flags
            If (bits And flag.Key) = flag.Key Then shown.Add(flag.Value)
        Next
        Return String.Join(" ", shown)
    End Function
End Class

Public Class ModelFilter
    Private ReadOnly predicate As Predicate(Of Object)

    Public Sub New(predicate As Predicate(Of Object))
        Me.predicate = predicate
    End Sub

    Public Function Filter(model As Object) As Boolean
        Return predicate(model)
    End Function
End Class

Public Class HeaderStateStyle
    Public Property BackColor As Color
    Public Property ForeColor As Color
    Public Property Font As Font
End Class

Public Class HeaderFormatStyle
    Public Property Normal As New HeaderStateStyle
    Public Property Pressed As New HeaderStateStyle
    Public Property Hot As New HeaderStateStyle
End Class

Public Class SimpleDragSource
End Class

Public Class BillboardOverlay
    Public Property BorderWidth As Single
    Public Property TextColor As Color
    Public Property BackColor As Color
    Public Property BorderColor As Color
End Class

Public Class SimpleDropSink
    Public Property CanDropOnItem As Boolean = True
    Public Property CanDropOnBackground As Boolean
    Public Property AcceptExternal As Boolean
    Public Property Billboard As New BillboardOverlay
End Class

''' <summary>
''' The library's RearrangingDropSink moves dropped models within the list by itself. This subclass
''' adds nothing to SimpleDropSink, so any reordering happens only in ModelDropped handlers.
''' </summary>
Public Class RearrangingDropSink
    Inherits SimpleDropSink
End Class

Public Class FormatRowEventArgs
    Inherits EventArgs

    Public Property Model As Object
    Public Property Item As ListViewItem
End Class

Public Class ModelDropEventArgs
    Inherits EventArgs

    Public Property SourceListView As ObjectListView
    Public Property SourceModels As IList
    Public Property Effect As DragDropEffects
    Public Property InfoMessage As String
    Public Property Handled As Boolean
    Public Property DropTargetLocation As DropTargetLocation
End Class

Public Class ObjectListView
    Inherits ListView

    ''' <summary>The list whose models are being dragged; drags only run inside this program.</summary>
    Private Shared dragging As ObjectListView
    Private objects As IEnumerable
    Private _modelFilter As ModelFilter
    Private _additionalFilter As ModelFilter
    Private _dropSink As SimpleDropSink
    Private ReadOnly dropTip As New ToolTip

    Public Event FormatRow As EventHandler(Of FormatRowEventArgs)
    Public Event ModelCanDrop As EventHandler(Of ModelDropEventArgs)
    Public Event ModelDropped As EventHandler(Of ModelDropEventArgs)

    Public Sub New()
        View = View.Details
    End Sub

    Public Property UseFiltering As Boolean
    Public Property PrimarySortColumn As OLVColumn
    Public Property DragSource As SimpleDragSource
    Public Property UseCustomSelectionColors As Boolean
    Public Property HighlightBackgroundColor As Color
    Public Property HighlightForegroundColor As Color
    Public Property UnfocusedHighlightBackgroundColor As Color
    Public Property UnfocusedHighlightForegroundColor As Color
    Public Property HeaderUsesThemes As Boolean
    Public Property HeaderFormatStyle As HeaderFormatStyle
    Public Property HeaderWordWrap As Boolean
    Public Property ShowImagesOnSubItems As Boolean

    Public Property ModelFilter As ModelFilter
        Get
            Return _modelFilter
        End Get
        Set(value As ModelFilter)
            _modelFilter = value
            BuildList()
        End Set
    End Property

    Public Property AdditionalFilter As ModelFilter
        Get
            Return _additionalFilter
        End Get
        Set(value As ModelFilter)
            _additionalFilter = value
            BuildList()
        End Set
    End Property

    Public Property DropSink As SimpleDropSink
        Get
            Return _dropSink
        End Get
        Set(value As SimpleDropSink)
            _dropSink = value
            AllowDrop = value IsNot Nothing
        End Set
    End Property

    Public Property IsSimpleDragSource As Boolean
        Get
            Return DragSource IsNot Nothing
        End Get
        Set(value As Boolean)
            DragSource = If(value, New SimpleDragSource, Nothing)
        End Set
    End Property

    Public Property IsSimpleDropSink As Boolean
        Get
            Return DropSink IsNot Nothing
        End Get
        Set(value As Boolean)
            DropSink = If(value, New SimpleDropSink, Nothing)
        End Set
    End Property

    Public Sub SetObjects(collection As IEnumerable)
        objects = collection
        BuildList()
    End Sub

    ''' <summary>Shows one row for each model that passes both filters.</summary>
    Private Sub BuildList()
        BeginUpdate()
        Items.Clear()
        If objects IsNot Nothing Then
            For Each model In objects
                ' This stub applies both filters whatever UseFiltering holds, while the library
                ' applies ModelFilter and AdditionalFilter only when UseFiltering is true.
                If _modelFilter IsNot Nothing AndAlso Not _modelFilter.Filter(model) Then Continue For
                If _additionalFilter IsNot Nothing AndAlso Not _additionalFilter.Filter(model) Then Continue For
                Dim row As New ListViewItem With {.Tag = model}
                For i = 0 To Columns.Count - 1
                    Dim text = GetColumn(i).GetText(model)
                    If i = 0 Then row.Text = text Else row.SubItems.Add(text)
                Next
                If Columns.Count > 0 AndAlso GetColumn(0).ImageGetter IsNot Nothing Then
                    row.ImageIndex = CInt(GetColumn(0).ImageGetter(model))
                End If
                RaiseEvent FormatRow(Me, New FormatRowEventArgs With {.Model = model, .Item = row})
                Items.Add(row)
            Next
        End If
        EndUpdate()
    End Sub

    Public Function GetColumn(index As Integer) As OLVColumn
        Return CType(Columns(index), OLVColumn)
    End Function

    Public ReadOnly Property SelectedObjects As IList
        Get
            Dim models As New ArrayList
            For Each row As ListViewItem In SelectedItems
                models.Add(row.Tag)
            Next
            Return models
        End Get
    End Property

    Public ReadOnly Property SelectedObject As Object
        Get
            Return If(SelectedItems.Count = 0, Nothing, SelectedItems(0).Tag)
        End Get
    End Property

    Public Property SelectedIndex As Integer
        Get
            Return If(SelectedIndices.Count = 0, -1, SelectedIndices(0))
        End Get
        Set(value As Integer)
            SelectedItems.Clear()
            If value >= 0 AndAlso value < Items.Count Then
                Items(value).Selected = True
                Items(value).Focused = True
            End If
        End Set
    End Property

    ''' <summary>The next row from start, in the given direction, whose sort column starts with text.</summary>
    Public Function FindMatchingRow(text As String, start As Integer, direction As SearchDirectionHint) As Integer
        Dim column = If(PrimarySortColumn Is Nothing, 0, PrimarySortColumn.Index)
        Dim stepBy = If(direction = SearchDirectionHint.Up, -1, 1)
        Dim i = start
        While i >= 0 AndAlso i < Items.Count
            If Items(i).SubItems(column).Text.StartsWith(text, StringComparison.CurrentCultureIgnoreCase) Then Return i
            i += stepBy
        End While
        Return -1
    End Function

    Protected Overrides Sub OnItemDrag(e As ItemDragEventArgs)
        MyBase.OnItemDrag(e)
        If DragSource Is Nothing OrElse SelectedItems.Count = 0 Then Return
        dragging = Me
        Try
            ' The library's drag source puts the models themselves, plus text and HTML copies,
            ' into the data object. Here the data object holds only the list's name, and drops
            ' read the models from the shared dragging field, so nothing dragged in from another
            ' program can be dropped.
            DoDragDrop(New DataObject(GetType(ObjectListView).FullName, Name), DragDropEffects.Copy Or DragDropEffects.Move)
        Finally
            dragging = Nothing
            dropTip.Hide(Me)
        End Try
    End Sub

    ''' <summary>Asks the program whether the dragged models may land here; Nothing when they may not.</summary>
    Private Function DropArgs(drgevent As DragEventArgs) As ModelDropEventArgs
        If dragging Is Nothing OrElse DropSink Is Nothing Then Return Nothing
        If dragging IsNot Me AndAlso Not DropSink.AcceptExternal Then Return Nothing
        Dim where = PointToClient(New Point(drgevent.X, drgevent.Y))
        Dim target = GetItemAt(where.X, where.Y)
        Dim location = DropTargetLocation.Background
        If target IsNot Nothing Then
            location = If(where.Y < target.Bounds.Top + target.Bounds.Height \ 2, DropTargetLocation.AboveItem, DropTargetLocation.BelowItem)
        ElseIf Not DropSink.CanDropOnBackground Then
            Return Nothing
        End If
        Dim args As New ModelDropEventArgs With {
            .SourceListView = dragging, .SourceModels = dragging.SelectedObjects, .DropTargetLocation = location,
            .Effect = If(dragging Is Me, DragDropEffects.Move, DragDropEffects.Copy)}
        RaiseEvent ModelCanDrop(Me, args)
        If args.Handled AndAlso args.Effect = DragDropEffects.None Then
            If Not String.IsNullOrEmpty(args.InfoMessage) Then dropTip.Show(args.InfoMessage.Trim(), Me, where.X + 16, where.Y + 16)
            Return Nothing
        End If
        Return args
    End Function

    Protected Overrides Sub OnDragOver(drgevent As DragEventArgs)
        MyBase.OnDragOver(drgevent)
        Dim args = DropArgs(drgevent)
        drgevent.Effect = If(args Is Nothing, DragDropEffects.None, args.Effect)
    End Sub

    Protected Overrides Sub OnDragEnter(drgevent As DragEventArgs)
        MyBase.OnDragEnter(drgevent)
        OnDragOver(drgevent)
    End Sub

    Protected Overrides Sub OnDragDrop(drgevent As DragEventArgs)
        MyBase.OnDragDrop(drgevent)
        Dim args = DropArgs(drgevent)
        If args IsNot Nothing Then RaiseEvent ModelDropped(Me, args)
    End Sub
End Class
