''' <summary>
''' Holds the settings and data of one spectrum analysis: range and step values, the _FDisp/_VDisp
''' point arrays with one exclusion flag per point, the list of picked nodes, two stored images and
''' an optional regression object. Rectangle selections set or clear the exclusion flags of the
''' points inside them, and the included points' x bounds are then read back. Picks are added with
''' near-duplicates rejected, sorted by x, and announced through picking_changed. Binary
''' serialization of the whole object drives both Clone, which makes a deep copy, and Equals, which
''' compares the serialized bytes.
''' </summary>
<Serializable()>
Public Class ClassSpettri
    Implements ICloneable


    Public Enum ETipoImg
        ESpettro
        EPicking
    End Enum
    ''' <summary>
    ''' Sorts the picks by ascending x with MySort and then raises picking_changed. GetFminPicking
    ''' and GetFmaxPicking read the first and last items as the x bounds, so they give the true
    ''' bounds only after this has run.
    ''' </summary>
    Public Sub SortVectroPeaking()
        Dim mysort As New MySort
        VectorPeaking.Sort(mysort)
        RaiseEvent picking_changed(Me, VectorPeaking)
    End Sub
    ''' <summary>
    ''' Defaults for the range properties. The Vmin and Fmin setters keep their values at 1 or
    ''' above, while the maximums are stored exactly as given.
    ''' </summary>
    Private _Vmin As Double = 1, _Vmax As Double = 800, _Fmin As Double = 1, _Fmax As Double = 60
    Private _Lmax As Double
    Private _Lmin As Double

    Private _dv As Double = 1
    Private _dk As Double = 0.15
    Private _Kmin As Double = 0, _Kmax As Double = 2
    Private _XPeacking() As Double = New Double(0) {}
    Private _YPeacking() As Double = New Double(0) {}
    Private _YMin() As Double = New Double(0) {}
    Private _YMax() As Double = New Double(0) {}
    Private _df As Double = 1

    ''' <summary>
    ''' _FDisp, _VDisp and Escludi start as one-element arrays holding 0, 0 and False. The loops
    ''' below index all three up to UBound(_FDisp), so _VDisp and Escludi must be at least as long
    ''' as _FDisp whenever it is replaced.
    ''' </summary>
    Public _FDisp() As Double = New Double(0) {}
    Public _VDisp() As Double = New Double(0) {}
    Public Escludi() As Boolean = New Boolean(0) {}
    ''' <summary>
    ''' AddPick, IsNodePresent and the picking bound properties read the items as NodePick, so items
    ''' of any other type make those casts fail.
    ''' </summary>
    Public VectorPeaking As New ArrayList
    Private _Regression As ClassLibraryRegression.ClassRegression

    ''' <summary>
    ''' Marks as excluded every point whose _FDisp lies between the two x values and whose _VDisp
    ''' lies between the two y values, bounds included. The corners may come in any order, and
    ''' points already excluded stay excluded.
    ''' </summary>
    Public Sub EscludiPuntiRegressione(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        Dim newx1, newx2, newy1, newy2 As Single
        ' The branches put the smaller x in newx1 and the larger y in newy1. For example, x1=10,
        ' y1=200, x2=5, y2=300 gives newx1=5, newx2=10, newy1=300 and newy2=200.
        If x2 > x1 Then
            If y2 > y1 Then
                newx1 = x1
                newx2 = x2
                newy1 = y2
                newy2 = y1
            Else
                newx1 = x1
                newx2 = x2
                newy1 = y1
                newy2 = y2
            End If
        Else
            If y2 > y1 Then
                newx1 = x2
                newx2 = x1
                newy1 = y2
                newy2 = y1
            Else
                newx1 = x2
                newx2 = x1
                newy1 = y1
                newy2 = y2
            End If
        End If


        Dim rect As RectangleF
        ' The height is zero or negative, so rect.Top is the larger y and rect.Bottom the smaller.
        ' In the example Left=5, Right=10, Top=300 and Bottom=200, which is why _VDisp is tested
        ' against Bottom as its lower bound.
        rect = New RectangleF(newx1, newy1, newx2 - newx1, newy2 - newy1)

        For L As Integer = 0 To UBound(_FDisp)
            If _FDisp(L) >= rect.Left And _FDisp(L) <= rect.Right And _VDisp(L) >= rect.Bottom And _VDisp(L) <= rect.Top Then
                Escludi(L) = True
            End If
        Next

    End Sub


    ''' <summary>
    ''' Uses the same corner ordering and inclusive bounds as EscludiPuntiRegressione, but clears
    ''' the exclusion flag of each point inside the rectangle. Flags of points outside it are left
    ''' unchanged.
    ''' </summary>
    Public Sub IncludiPuntiRegressione(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)


        Dim newx1, newx2, newy1, newy2 As Single
        If x2 > x1 Then
            If y2 > y1 Then
                newx1 = x1
                newx2 = x2
                newy1 = y2
                newy2 = y1
            Else
                newx1 = x1
                newx2 = x2
                newy1 = y1
                newy2 = y2
            End If
        Else
            If y2 > y1 Then
                newx1 = x2
                newx2 = x1
                newy1 = y2
                newy2 = y1
            Else
                newx1 = x2
                newx2 = x1
                newy1 = y1
                newy2 = y2
            End If
        End If


        Dim rect As RectangleF
        rect = New RectangleF(newx1, newy1, newx2 - newx1, newy2 - newy1)

        For L As Integer = 0 To UBound(_FDisp)
            If _FDisp(L) >= rect.Left And _FDisp(L) <= rect.Right And _VDisp(L) >= rect.Bottom And _VDisp(L) <= rect.Top Then
                Escludi(L) = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Clears every exclusion flag. Any exception, such as Escludi being shorter than _FDisp, is
    ''' caught and ignored, so the flags cleared before it stay cleared and the rest keep their
    ''' values.
    ''' </summary>
    Public Sub ResetEscludiPuntiRegressione()
        Try
            If Not _FDisp Is Nothing Then
                For L As Integer = 0 To UBound(_FDisp)
                    Escludi(L) = False
                Next

            End If
        Catch ex As Exception

        End Try
    End Sub
    Public Property Vmin() As Double
        Get
            Return _Vmin
        End Get
        Set(ByVal val As Double)
            ' Any value below 1, including zero and negatives, is stored as 1.
            If val < 1 Then val = 1
            _Vmin = val
        End Set
    End Property


    Public Property Vmax() As Double
        Get
            Return _Vmax
        End Get
        Set(ByVal val As Double)
            _Vmax = val
        End Set
    End Property

    Public Property Lmax() As Double
        Get
            Return _Lmax
        End Get
        Set(ByVal val As Double)
            _Lmax = val
        End Set
    End Property

    Public Property Lmin() As Double
        Get
            Return _Lmin
        End Get
        Set(ByVal val As Double)
            _Lmin = val
        End Set
    End Property



    Public Property Fmin() As Double
        Get
            Return _Fmin
        End Get
        Set(ByVal val As Double)
            ' Applies the same floor of 1 as Vmin.
            If val < 1 Then val = 1
            _Fmin = val
        End Set
    End Property

    Public Property Fmax() As Double
        Get
            Return _Fmax
        End Get
        Set(ByVal val As Double)
            _Fmax = val
        End Set
    End Property

    Private _dl As Double

    Public Property dl() As Double
        Get
            Return _dl
        End Get
        Set(value As Double)
            _dl = value
        End Set
    End Property

    Public Property dv() As Double
        Get
            Return _dv
        End Get
        Set(ByVal val As Double)
            _dv = val
        End Set
    End Property

    Public Property dk() As Double
        Get
            Return _dk
        End Get
        Set(ByVal val As Double)
            _dk = val
        End Set
    End Property

    Public Property df() As Double
        Get
            Return _df
        End Get
        Set(ByVal val As Double)
            _df = val
        End Set
    End Property

    Public Property Kmin() As Double
        Get
            Return _Kmin
        End Get
        Set(ByVal val As Double)
            _Kmin = val
        End Set
    End Property

    Public Property KMax() As Double
        Get
            Return _Kmax
        End Get
        Set(ByVal val As Double)
            _Kmax = val
        End Set
    End Property
    Friend gradoapprossimazionepol As Integer = 6

    Public Property Regression() As ClassLibraryRegression.ClassRegression
        Get
            Return _Regression
        End Get
        Set(ByVal val As ClassLibraryRegression.ClassRegression)
            _Regression = val
        End Set
    End Property
    <Serializable()>
    Public Structure NodePeacking
        Public x, y, ymin, ymax As Double
    End Structure


    ''' <summary>
    ''' Returns the x of the first pick, which is the smallest only after SortVectroPeaking, or 0
    ''' when there are no picks.
    ''' </summary>
    Public ReadOnly Property GetFminPicking() As Double
        Get
            If VectorPeaking.Count = 0 Then
                Return 0
            Else
                Return CType(VectorPeaking.Item(0), NodePick).x
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the x of the last pick, the largest after sorting, or 0 when the list is empty.
    ''' </summary>
    Public ReadOnly Property GetFmaxPicking() As Double
        Get
            If VectorPeaking.Count = 0 Then
                Return 0
            Else
                Return CType(VectorPeaking.Item(VectorPeaking.Count - 1), NodePick).x
            End If
        End Get
    End Property

    ''' <summary>
    ''' Finds the smallest _FDisp among points not excluded. Double.MaxValue marks that no point
    ''' qualified, so when every point is excluded the result is 0, the same as a real included
    ''' point at 0.
    ''' </summary>
    Public ReadOnly Property GetFminPuntiInclusi() As Double
        Get
            Dim sottoMinimo As Double = Double.MaxValue
            For L As Integer = 0 To UBound(_FDisp)
                If Not Escludi(L) Then
                    If _FDisp(L) < sottoMinimo Then sottoMinimo = _FDisp(L)
                End If
            Next

            If sottoMinimo = Double.MaxValue Then sottoMinimo = 0
            Return sottoMinimo
        End Get
    End Property

    ''' <summary>
    ''' Finds the largest included _FDisp, starting from Double.MinValue and returning 0 when every
    ''' point is excluded.
    ''' </summary>
    Public ReadOnly Property GetFmaxPuntiInclusi() As Double
        Get
            Dim sovmax As Double = Double.MinValue
            For L As Integer = 0 To UBound(_FDisp)
                If Not Escludi(L) Then
                    If _FDisp(L) > sovmax Then sovmax = _FDisp(L)
                End If
            Next

            If sovmax = Double.MinValue Then sovmax = 0
            Return sovmax
        End Get
    End Property

    <Serializable()>
    Public Class NodePick
        Public x, y, ymin, ymax As Double
        Public modo As Integer = 0

        Public Sub New()
        End Sub
        ''' <summary>
        ''' Sets a band of y ± 50 around the pick, with the lower edge floored at 0. For example,
        ''' y=30 gives ymin=0 instead of -20, and ymax=80.
        ''' </summary>
        Public Sub New(ByVal x As Double, ByVal y As Double, ByVal modo As Integer)
            Me.x = x
            Me.y = y

            Me.modo = modo
            ymin = y - 50
            ymax = y + 50
            If ymin < 0 Then ymin = 0

        End Sub
    End Class

    ''' <summary>
    ''' Returns True when any pick lies within a Euclidean distance of 0.01 of node in the x-y
    ''' plane, with x and y weighed equally. Exact equality is not needed.
    ''' </summary>
    Public Function IsNodePresent(ByVal node As NodePick)
        For Each nd As NodePick In VectorPeaking
            If Math.Sqrt((nd.x - node.x) ^ 2 + (nd.y - node.y) ^ 2) < 0.01 Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Appends node unless a pick within 0.01 of it already exists, in which case nothing happens.
    ''' The list is neither sorted nor announced here; callers use SortVectroPeaking or
    ''' notify_change for that.
    ''' </summary>
    Public Sub AddPick(ByVal node As NodePick)
        For Each nd As NodePick In VectorPeaking
            If Math.Sqrt((nd.x - node.x) ^ 2 + (nd.y - node.y) ^ 2) < 0.01 Then
                Exit Sub
            End If
        Next
        VectorPeaking.Add(node)
    End Sub


    <Serializable()>
    Public Class MySort
        Implements IComparer

        ''' <summary>
        ''' Reads the member x from both arguments by late binding, so it works for any item that
        ''' has an x field. Equal x returns 0, and ArrayList.Sort is not stable, so picks sharing an
        ''' x can end up in either order.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            If x.x > y.x Then
                Return 1
            ElseIf x.x < y.x Then
                Return -1
            Else
                Return 0
            End If
        End Function

    End Class
    Friend Mappa()() As Double = Nothing

    Friend MappaFK()() As Complex.Complex


    Private ImmagineSpettro() As Byte
    Private ImmaginePicking() As Byte
    ''' <summary>
    ''' Stores the image as BinaryFormatter bytes in the slot chosen by tipo; Nothing clears that
    ''' slot, and every tipo other than ESpettro goes to the picking slot. Because bytes are kept,
    ''' the images take part in Clone and Equals.
    ''' </summary>
    Public Sub setImage(ByVal Img As Image, ByVal tipo As ETipoImg)
        If Img Is Nothing Then
            If tipo = ETipoImg.ESpettro Then
                ImmagineSpettro = Nothing
            Else
                ImmaginePicking = Nothing
            End If

        Else

            Dim objframework As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
            objframework = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
            Dim stream As New System.IO.MemoryStream
            objframework.Serialize(stream, Img)
            If tipo = ETipoImg.ESpettro Then
                ImmagineSpettro = stream.ToArray
            Else
                ImmaginePicking = stream.ToArray
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a new Image from the stored bytes on each call, or returns Nothing when the chosen
    ''' slot is empty.
    ''' </summary>
    Public Function getImage(ByVal Tipo As ETipoImg) As Image
        Dim b() As Byte
        If Tipo = ETipoImg.ESpettro Then
            b = ImmagineSpettro
        Else
            b = ImmaginePicking
        End If
        If b Is Nothing Then
            Return Nothing
        Else
            Dim stream As New System.IO.MemoryStream(b)
            Dim objframework As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
            objframework = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
            Return objframework.Deserialize(stream)
        End If

    End Function

    ''' <summary>
    ''' Makes a deep copy by serializing the whole object graph and reading it back. Every field
    ''' reached, _Regression included, must be serializable or Serialize throws, and the copy starts
    ''' with no event handlers attached.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Using ms As New System.IO.MemoryStream()
            Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, New System.Runtime.Serialization.StreamingContext(System.Runtime.Serialization.StreamingContextStates.Clone))

            bf.Serialize(ms, Me)
            ' The stream must be rewound first because Deserialize reads from the current
            ' position.
            ms.Seek(0, System.IO.SeekOrigin.Begin)
            Return bf.Deserialize(ms)
        End Using
    End Function

    ''' <summary>
    ''' Two objects are equal only when their serialized bytes match exactly, so every serialized
    ''' field takes part, images and pick order included.
    ''' </summary>
    Public Overloads Overrides Function Equals(ByVal obj As Object) As Boolean
        If obj Is Nothing OrElse Me.GetType() IsNot obj.GetType() Then
            Return False
        End If

        Dim spettro2 As ClassSpettri = CType(obj, ClassSpettri)

        Dim objframework As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim str1 As New System.IO.MemoryStream
        Dim str2 As New System.IO.MemoryStream

        objframework.Serialize(str1, Me)
        objframework.Serialize(str2, spettro2)

        Dim arr1() As Byte = str1.ToArray
        Dim arr2() As Byte = str2.ToArray

        ' A length difference settles the result at once and keeps the byte loop from running past
        ' the shorter array.
        If UBound(arr1) <> UBound(arr2) Then
            Return False
        End If
        For I As Integer = 0 To UBound(arr1)
            If Not arr1(I) = arr2(I) Then
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Keeps the handler list out of serialization, so Clone, Equals and the stored bytes do not
    ''' depend on who is subscribed.
    ''' </summary>
    <NonSerialized()>
    Public Event picking_changed(ByVal sender As Object, ByVal Picking As System.Collections.ArrayList)
    ''' <summary>
    ''' Raises picking_changed with the current list without changing it, for callers that edited
    ''' VectorPeaking directly.
    ''' </summary>
    Public Sub notify_change()
        RaiseEvent picking_changed(Me, VectorPeaking)
    End Sub

    Public VectorPeakingSempl As System.Collections.ArrayList

End Class
