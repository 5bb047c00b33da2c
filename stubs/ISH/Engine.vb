' Stand-in for the host's 2D CAD engine (ISH.ISH2DEngine, ISH.ISHCollections). The floor plan is not
' rebuilt: ISHGDocument is a plain plan that places the rooms and the inventory items of the database
' in a grid of its own, lets the user select them with the mouse (Ctrl adds) and calls the drawing
' delegates that plug-ins register.
Imports ISH.BLL
Imports ISH.ISHCollections
Imports ISH.ISH2DEngine.ISHGraphObjects
Imports ISH.XMLStructure

Namespace ISH.ISHCollections
    Public Class ISHHashArrayList
        Inherits ArrayList
    End Class
End Namespace

Namespace ISH.ISH2DEngine.ISHGraphObjects
    Public Class ISHGBase
        Public Property GewerkID As Integer
        Public Property RKVId As String
        ''' <summary>The element's rectangle in drawing units, chosen by the plan.</summary>
        Public Property Bounds As RectangleF
    End Class

    Public Class ISHGraphNode
        Inherits ISHGBase
    End Class
End Namespace

Namespace ISH.ISH2DEngine.ISHDocuments

    Public Class ExternalDrawObjectsEventArgs
        Inherits EventArgs
        Public ReadOnly Property Graphics As Graphics
        Public Sub New(ByVal g As Graphics)
            Graphics = g
        End Sub
    End Class

    Public Class ISHGDocument
        Inherits Panel

        Public Const RoomGewerk As Integer = 49
        Public Delegate Sub ExternalDrawObjects(ByVal sender As Object, ByVal e As ExternalDrawObjectsEventArgs)
        Public Event SelectionChanged As EventHandler

        Public ReadOnly Elements As New List(Of ISHGBase)
        Public ReadOnly Property SelectedObjects As New ISHHashArrayList
        ''' <summary>Pixels per drawing unit.</summary>
        Public Property Zoom As Single = 16
        Public Property Rotation As Double
        Private ReadOnly m_Delegates As New Dictionary(Of String, ExternalDrawObjects)

        Public Sub New()
            DoubleBuffered = True
            BackColor = Color.White
        End Sub

        ''' <summary>Rooms (QRR_RAUM) in rows of four, each with the inventory items that name it as their room.</summary>
        Public Sub LoadElements(ByVal ds As ISHDataSource)
            Elements.Clear()
            SelectedObjects.Clear()
            Dim rooms As DataTable = ds.RunQuery("SELECT RKV_ID FROM QRR_RAUM ORDER BY RKV_ID")
            For i As Integer = 0 To rooms.Rows.Count - 1
                Dim room As New ISHGraphNode With {.GewerkID = RoomGewerk, .RKVId = CStr(rooms.Rows(i)("RKV_ID")), .Bounds = New RectangleF(1 + (i Mod 4) * 12, 1 + (i \ 4) * 9, 11, 8)}
                Elements.Add(room)
                Dim items As DataTable = ds.RunQuery("SELECT Inventarnummer FROM T_UM_INVENTAR_SAP WHERE IXFMS_RKVID = @room AND IFNULL(Inventarnummer, '') <> '' ORDER BY Inventarnummer", ds.GetNewParameter("@room", room.RKVId))
                For n As Integer = 0 To items.Rows.Count - 1
                    Elements.Add(New ISHGraphNode With {.GewerkID = FMCommon.GewerkID.Inventar, .RKVId = CStr(items.Rows(n)("Inventarnummer")), .Bounds = New RectangleF(room.Bounds.X + 0.5F + (n Mod 2) * 5, room.Bounds.Y + 1.5F + (n \ 2) * 2, 1, 1)})
                Next
            Next
            Invalidate()
        End Sub

        Public Sub SetExternalDrawObjectsDelegate(ByVal Key As String, ByVal DrawDelegate As ExternalDrawObjects, ByVal Gewerk As Integer)
            m_Delegates(Key) = DrawDelegate
        End Sub

        ''' <summary>The element's anchor (its top left corner) in pixels.</summary>
        Public Function TransformPoint(ByVal Element As ISHGBase) As PointF
            Return New PointF(Element.Bounds.X * Zoom, Element.Bounds.Y * Zoom)
        End Function

        Public Function TransformDist2d(ByVal x As Double, ByVal y As Double) As Double
            Return Math.Sqrt(x * x + y * y) * Zoom
        End Function

        Private Function ToPixels(ByVal r As RectangleF) As Rectangle
            Return Rectangle.Round(New RectangleF(r.X * Zoom, r.Y * Zoom, r.Width * Zoom, r.Height * Zoom))
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each el As ISHGBase In Elements
                Dim r As Rectangle = ToPixels(el.Bounds)
                Dim pen As Pen = If(SelectedObjects.Contains(el), Pens.Red, Pens.DimGray)
                If el.GewerkID = RoomGewerk Then
                    e.Graphics.DrawRectangle(pen, r)
                    e.Graphics.DrawString(el.RKVId, Font, Brushes.DimGray, r.X + 2, r.Y + 2)
                Else
                    e.Graphics.FillEllipse(Brushes.SteelBlue, r)
                    e.Graphics.DrawEllipse(pen, r)
                    e.Graphics.DrawString(el.RKVId, Font, Brushes.SteelBlue, r.Right + 2, r.Y)
                End If
            Next
            For Each d As ExternalDrawObjects In m_Delegates.Values
                d(Me, New ExternalDrawObjectsEventArgs(e.Graphics))
            Next
        End Sub

        ''' <summary>A click selects the item or room under the pointer (items first); Ctrl adds to the selection.</summary>
        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim hit As ISHGBase = Elements.OrderBy(Function(el) If(el.GewerkID = RoomGewerk, 1, 0)).FirstOrDefault(Function(el) ToPixels(el.Bounds).Contains(e.Location))
            [Select](hit, (ModifierKeys And Keys.Control) = Keys.Control)
        End Sub

        Public Sub [Select](ByVal Element As ISHGBase, ByVal Add As Boolean)
            If Not Add Then SelectedObjects.Clear()
            If Element IsNot Nothing AndAlso Not SelectedObjects.Contains(Element) Then SelectedObjects.Add(Element)
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
            Invalidate()
        End Sub
    End Class

End Namespace
