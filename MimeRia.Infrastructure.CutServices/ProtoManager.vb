''' <summary>
''' Single registry of named prototype copies, kept in two parallel lists. _baseArray holds one
''' instance per ProtoTypes entry, and _protoArray holds the named clones of that base at the same
''' index. GetInstance returns the one manager; whenever IsInitialized is False, it first empties
''' every row and reruns each IProtoInit type found in the assembly. A named lookup that misses
''' clones the base and stores the copy under that name. Later lookups with the same name then
''' return that same object until the next reload.
''' </summary>
Public Class ProtoManager

    Private _protoArray As ArrayList
    Private _baseArray As ArrayList
    Private _isInitialized As Boolean = False

    Private Sub New()
        _protoArray = New ArrayList
        _baseArray = New ArrayList
        InitializeTypes()
    End Sub

    Public Shared Function GetInstance() As ProtoManager
        ' NestedInstance's shared constructor builds the manager once, on first use. Setting
        ' IsInitialized to False makes the next call here clear the rows and rerun the inits.
        Dim protoMan As ProtoManager = NestedInstance.INSTANCE
        If Not protoMan.IsInitialized Then
            protoMan.ClearPrototypes()
            protoMan.LoadInits(protoMan)
        End If
        Return protoMan
    End Function

    Public Property IsInitialized() As Boolean
        Get
            Return _isInitialized
        End Get
        Set(ByVal value As Boolean)
            _isInitialized = value
        End Set
    End Property

    ''' <summary>
    ''' For a known base name, FindPrototypeName already creates and stores a missing name, so that
    ''' call registers the prototype. An unknown base name changes nothing.
    ''' </summary>
    Public Sub SetPrototype(ByVal thisPrototype As String, ByVal protoName As String)
        Dim foundRow As Integer
        foundRow = FindPrototypeRow(thisPrototype)
        If (foundRow >= 0) And (FindPrototypeName(foundRow, protoName) Is Nothing) Then
            Dim val As IPrototype = AddPrototype(foundRow, protoName)
        End If
    End Sub

    ''' <summary>
    ''' Returns the clone stored under protoName, creating it on first request. Returns Nothing when
    ''' thisPrototype names no base instance or the clone fails.
    ''' </summary>
    Public Function GetPrototype(ByVal thisPrototype As String, ByVal protoName As String) As IPrototype
        Dim foundRow As Integer
        foundRow = FindPrototypeRow(thisPrototype)
        If (foundRow >= 0) Then
            Return FindPrototypeName(foundRow, protoName)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Each init runs in its own Try, so one failing init does not stop the rest. _isInitialized
    ''' becomes True only after all of them have run.
    ''' </summary>
    Public Function LoadInits(ByRef thisProtoMan As ProtoManager) As Boolean
        For Each initItem As Type In GetInitList()
            Try
                CType(Activator.CreateInstance(initItem), IProtoInit).Init(thisProtoMan)
            Catch ex As Exception

            End Try
        Next
        _isInitialized = True
    End Function

    ''' <summary>
    ''' A base and a row are added together even when the instance is Nothing, so indexes stay
    ''' aligned with ProtoTypes. The built name is, e.g.,
    ''' "MimeRia.Infrastructure.CutServices.WorkProcess".
    ''' </summary>
    Private Sub InitializeTypes()
        Dim baseRow As ArrayList
        Dim protoEnum As System.Collections.IEnumerator = ProtoTypes.Elements
        Do While protoEnum.MoveNext()
            baseRow = New ArrayList
            ' Class names are resolved in ProtoManager's namespace, so each ProtoTypes id must
            ' match a class name there; an id without one leaves Nothing at its index.
            Dim fullProtoTypeName As String = GetType(ProtoManager).Namespace.ToString + "." + protoEnum.Current.ToString
            Me._baseArray.Add(GetPrototypeInstance(fullProtoTypeName))
            _protoArray.Add(baseRow)
        Loop
    End Sub

    ''' <summary>
    ''' Returns the index of the first base whose runtime type is exactly the named type, or -1.
    ''' Nothing bases are skipped, and a subclass instance does not match. "WorkProcess" gives 0
    ''' when its base was created, since it is the first ProtoTypes entry.
    ''' </summary>
    Private Function FindPrototypeRow(ByVal thisPrototype As String) As Integer
        Dim cnt As Integer = 0

        'Find Row where thisPrototype resides
        For Each base As Object In _baseArray
            If (base IsNot Nothing) AndAlso (base.GetType() Is System.Type.GetType(GetType(ProtoManager).Namespace.ToString + "." + thisPrototype)) Then
                Return cnt
            End If
            cnt = cnt + 1
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Linear search by Name within one row; a miss adds a new clone. Any exception, such as a row
    ''' of -1 or a failing clone, returns Nothing.
    ''' </summary>
    Private Function FindPrototypeName(ByVal row As Integer, ByVal protoName As String) As IPrototype
        Try
            For Each proto As IPrototype In CType(_protoArray.Item(row), ArrayList)
                If (proto.Name = protoName) Then
                    Return proto
                End If
            Next
            'If no name match then add it to the list

            Return AddPrototype(row, protoName)
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    Private Function AddPrototype(ByVal row As Integer, ByVal protoName As String) As IPrototype
        Dim protoType As IPrototype

        ' Clone(True) is called late-bound on the stored base. For WorkProcess it builds a new
        ' instance and copies both rating tables' entries from the base into it.
        protoType = CType(_baseArray.Item(row).Clone(True), IPrototype)
        protoType.Name = protoName
        _protoArray.Item(row).add(protoType)

        Return protoType
    End Function

    Private Function GetPrototypeInstance(ByVal thisType As String) As IPrototype
        Dim instancedType As IPrototype = Nothing
        Try
            ' Type.GetType returns Nothing for an unknown name, and CreateInstance then throws.
            ' That, or a type that does not implement IPrototype, ends in the Catch with a Nothing
            ' result.
            instancedType = CType(Activator.CreateInstance(System.Type.GetType(thisType)), IPrototype)
        Catch ex As Exception
            'if type doesn't exist, return null for instance
        End Try
        Return instancedType
    End Function

    ''' <summary>
    ''' Collects each type in this assembly for which InterfaceFilter.MyInterfaceFilter accepts one
    ''' of its interfaces, with the IProtoInit name as criterion. LoadInits creates one instance of
    ''' each.
    ''' </summary>
    Private Function GetInitList() As ArrayList

        Dim thisAssembly As System.Reflection.Assembly
        thisAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim somethingList() As Type = thisAssembly.GetTypes
        Dim filteredList As New ArrayList
        Dim myFilt As New System.Reflection.TypeFilter(AddressOf InterfaceFilter.MyInterfaceFilter)
        Dim objFilterString As String = "MimeRia.Infrastructure.CutServices.IProtoInit"
        Dim arr() As Type
        Dim cnt As Integer
        For cnt = 0 To somethingList.GetUpperBound(0)
            arr = somethingList(cnt).FindInterfaces(myFilt, objFilterString)
            If (arr.Length > 0) Then
                filteredList.Add(somethingList(cnt))
            End If
        Next cnt
        Return filteredList
    End Function

    ''' <summary>
    ''' Empties each row but keeps the rows and base instances, so indexes stay aligned with
    ''' ProtoTypes across reloads.
    ''' </summary>
    Private Function ClearPrototypes() As Boolean
        For Each row As Object In _protoArray
            row.Clear
        Next

    End Function

    Private Class NestedInstance
        Friend Shared ReadOnly INSTANCE As ProtoManager

        Shared Sub New()
            INSTANCE = New ProtoManager
        End Sub
    End Class

End Class
