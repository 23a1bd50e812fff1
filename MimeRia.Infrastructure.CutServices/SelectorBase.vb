#Region " IMPORTS "

Imports System.Reflection

Imports MimeRia.Infrastructure.Library

#End Region

''' <summary>
''' Finds the ISponsor classes in this assembly, has each rate the given parameters, and fills
''' pResourceList from the ones the subclass chooses.
''' </summary>
Public MustInherit Class SelectorBase
    Implements ISelector

    Private _ClassesFound As Integer = 0
    'Strukture of type "Application", "Stock", "Prodorder"
    Protected pMyResourceType As String = ""
    Protected pResourceList As ResourceCollection

    ''' <summary>
    ''' Number of types in the assembly scanned by the last GetSponsorList, counting sponsors
    ''' and non-sponsors alike.
    ''' </summary>
    Public ReadOnly Property ClassesFound() As Integer
        Get
            Return _ClassesFound
        End Get
    End Property

#Region " Purely Abstract Methods "
    Protected Overloads MustOverride Sub SelectSponsors(ByRef RatingParm As RatingsDictionary)
#End Region

#Region " Implementation "

    Protected Sub SelectSponsorsMinRating(ByRef RatingParm As RatingsDictionary)
        Dim SponsorClassFound As Type
        Dim SponsorObject As ISponsor
        Dim SponsorTypeList, SponsorRatingArrayList As ArrayList
        Dim CurrentRating, CheckRating As Rating.Val
        Dim i As SponsorRating
        Dim j As Integer

        CheckRating = Rating.Val.Min_Rating

        SponsorRatingArrayList = New ArrayList()
        SponsorTypeList = New ArrayList()

        SponsorTypeList = Me.GetSponsorList()

        For x As Integer = 0 To (SponsorTypeList.Count - 1)
            SponsorClassFound = CType(SponsorTypeList(x), Type)

            ' A sponsor that fails to construct comes back as Nothing and is skipped.
            SponsorObject = GetSponsorInstance(SponsorClassFound)
            If SponsorObject Is Nothing Then Continue For

            'Pass RatingParameter to Sponsor
            CurrentRating = SponsorObject.GetRating(RatingParm)

            ' Ratings of Min_Rating or Invalid_Rating are dropped; ratings 2 to 5 are kept.
            If CurrentRating > Rating.Val.Min_Rating Then
                'update dictionary with classes that have a rating
                i = SponsorRating.GetInstance
                i.Sponsor = SponsorObject
                i.Rating = CurrentRating
                SponsorRatingArrayList.Add(i)
            End If

            SponsorObject = Nothing ' clearing sponsor instance
        Next

        ' Highest rating first, so those sponsors' resources are added to the list first.
        SponsorRatingArrayList.Sort(New SponsorRatingComparer)

        ' The list is cleared, not replaced, so a collection returned earlier by GetResource
        ' is emptied as well.
        pResourceList.Clear()

        For x As Integer = 0 To (SponsorRatingArrayList.Count - 1)
            SponsorObject = CType(SponsorRatingArrayList(x), SponsorRating).Sponsor
            For j = 0 To SponsorObject.GetResource.Count - 1
                pResourceList.Add(SponsorObject.GetResource.Item(j))
            Next
        Next

    End Sub

    ''' <summary>
    ''' Starts at Less_Suitable. A sponsor rated exactly that ties and is merged until a higher
    ''' rating clears the list. If every rating is lower, the list is left as it was.
    ''' </summary>
    Protected Sub SelectSponsorsMaxRating(ByRef RatingParm As RatingsDictionary)
        Dim BiggestRating As Rating.Val
        Dim SponsorClassFound As Type
        Dim SponsorObject As ISponsor
        Dim SponsorTypeList As ArrayList
        Dim UpperBound As Integer
        Dim CurrentRating, CheckRating As Rating.Val

        '1. get all classes individually (including no places) and add to list
        SponsorTypeList = New ArrayList()
        CheckRating = Rating.Val.Min_Rating
        BiggestRating = Rating.Val.Less_Suitable

        SponsorTypeList = Me.GetSponsorList()
        UpperBound = SponsorTypeList.Count - 1

        For x As Integer = 0 To UpperBound
            SponsorClassFound = CType(SponsorTypeList(x), Type)
            SponsorObject = GetSponsorInstance(SponsorClassFound)
            If SponsorObject Is Nothing Then Continue For
            'Pass RatingParm to Sponsor
            CurrentRating = SponsorObject.GetRating(RatingParm)

            If CurrentRating > BiggestRating Then
                BiggestRating = CurrentRating
                ' From here on, pResourceList is the collection the sponsor returned, so later
                ' ties are merged into that collection.
                pResourceList.Clear()
                pResourceList = SponsorObject.GetResource()

            ElseIf CurrentRating = BiggestRating Then
                pResourceList.Merge(SponsorObject.GetResource)

            End If
            SponsorObject = Nothing 'clear SponsorObject
        Next
    End Sub

    ''' <summary>
    ''' Scans every type in the executing assembly and keeps those for which
    ''' InterfaceFilter.MyInterfaceFilter accepts an interface against the ISponsor name.
    ''' </summary>
    Public Overridable Function GetSponsorList() As System.Collections.ArrayList
        Dim x As Integer
        Dim pList As ArrayList
        Dim onInterface As System.Reflection.TypeFilter
        Dim valueBinderInterfaceToLookFor As String
        Dim MyAssembly As [Assembly] = [Assembly].GetExecutingAssembly

        ' 1. The Assembly is checked for all Sponsor Types[.GetTypes()]
        ' 2. This function returns an ArrayList with all Sponsor Types in the Assembly

        'Warning using typefillter outside of Interface dependencies
        Dim tl() As [Type] = MyAssembly.GetTypes

        pList = New ArrayList()
        onInterface = New System.Reflection.TypeFilter(AddressOf InterfaceFilter.MyInterfaceFilter)
        valueBinderInterfaceToLookFor = "MimeRia.Infrastructure.CutServices.ISponsor"

        _ClassesFound = tl.GetUpperBound(0) + 1

        For x = 0 To tl.GetUpperBound(0)
            Dim ifilt() As [Type] = tl(x).FindInterfaces(onInterface, valueBinderInterfaceToLookFor)
            If ifilt.Length > 0 Then
                pList.Add(tl(x))
            End If
        Next
        Return pList
    End Function

#End Region

    ''' <summary>
    ''' Writes this selector's sponsor type into the caller's dictionary, overwriting any
    ''' earlier value, and returns pResourceList itself rather than a copy.
    ''' </summary>
    Public Overridable Function GetResource(ByRef RatingParm As RatingsDictionary) As ResourceCollection Implements ISelector.GetResource
        ' Rating parameter holds three attributes as Key:value pairs
        ' 1. Sponsortype IPlace, IProdOrder, IRecipe
        ' 2. Inventoryclass 
        ' 3. Process 

        ' Get Assembly,
        ' Check all Sponsor subclasses for high rating
        ' Call ISponsor.GetResource with the New RatingParm in Paramter

        If Not RatingParm.Contains(RatingParameter.SponsorType.ToString) Then
            ' Add throws on an existing key, hence the Contains branch.
            RatingParm.Add(RatingParameter.SponsorType.ToString, pMyResourceType)
        Else
            RatingParm(RatingParameter.SponsorType.ToString) = pMyResourceType
        End If
        SelectSponsors(RatingParm)


        Return pResourceList

    End Function


    ''' <summary>
    ''' Activator needs a public parameterless constructor. Any failure while creating the
    ''' sponsor returns Nothing instead of throwing.
    ''' </summary>
    Private Function GetSponsorInstance(ByVal thisType As Type) As ISponsor
        Dim tmpSponsor As ISponsor = Nothing
        Dim ColPlaces As New Collection

        Try
            tmpSponsor = CType(System.Activator.CreateInstance(thisType), ISponsor)
        Catch ex As Exception
            ' if crash on creating a sponsor, it has most-likely made a rating request
            ' in which it did not provide a []="x" rating...
        End Try

        Return tmpSponsor
    End Function


End Class
