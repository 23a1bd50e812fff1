''' <summary>  
''' Typesafe enumeration of the data access exception types
''' </summary>
Public NotInheritable Class ExceptionTypes

    'Implementing Enumeration using the Typesafe Enum Pattern described at : http://java.sun.com/developer/Books/JDCTechTips/2001/tt0207.html

#Region "  Private Member Variables  "

    '  ***********************
    '  *  Begin Enumeration  *
    '  ***********************

    Private ID As String
    ''' <summary>
    ''' Key is the zero-based position in declaration order, 0 to 3 here. It is separate from
    ''' ErrNum, such as 98001.
    ''' </summary>
    Public Key As Int32
    Public ErrNum As Int32
    Public Description As String
    Private Prev, Nxt As ExceptionTypes
    ''' <summary>
    ''' Counts the items constructed so far and is the next Key to hand out.
    ''' </summary>
    Private Shared UpperBound As Int32
    Private Shared First, Last As ExceptionTypes


    ''' <summary>
    ''' Declaration order fixes both Key values and list order. Inserting an item shifts the Key
    ''' of every later one.
    ''' </summary>
    Public Shared GENERAL_MSG As ExceptionTypes = New ExceptionTypes("GENERAL_MSG", 98001, "General data access error.")
    Public Shared DBFACTORY_MSG As ExceptionTypes = New ExceptionTypes("DBFACTORY_MSG", 98002, "Could not create data access.")
    Public Shared CONNECTION_MSG As ExceptionTypes = New ExceptionTypes("CONNECTION_MSG", 98003, "Could not create data connection.")
    Public Shared DBTYPE_MSG As ExceptionTypes = New ExceptionTypes("DBTYPE_MSG", 98004, "DBAdapter does not support this data type")

#End Region

#Region "  Constructor - New() constructors are listed here  "

    '*************************************************
    'Constructor to create a new Exception Type. 
    '#Parameters
    '[ ID ]         [ String ]        [  ]        [ Id of an Exception ] 
    '[ ErrNum ]     [ Int32 ]        [  ]        [ Int identifier ] 
    '[ Description ][ String ]       [  ]        [ Description of an Exception ] 

    Private Sub New(ByVal ID As String, ByRef ErrNum As Int32, ByVal Description As String)
        ' Runs during shared field initialisation. It appends this item to the linked list and
        ' assigns the next Key.
        Me.ID = New System.Text.StringBuilder(ID).ToString()
        Me.ErrNum = ErrNum
        Me.Description = Description
        ' Key is read before the increment, so the first item gets 0.
        Key = UpperBound
        UpperBound += 1
        If (First Is Nothing) Then
            First = Me
        End If
        If (Not Last Is Nothing) Then
            Prev = Last
            Last.Nxt = Me
        End If
        Last = Me
    End Sub

#End Region

#Region "  Public Property Interfaces "

    '*************************************************
    'Allows collection access to enumeration

    Public Shared Function Elements() As System.Collections.IEnumerator
        ' Each call returns a fresh enumerator that starts at First.
        Return New AnonymousInnerClassEnumeration()
    End Function
    ' end Elements

#End Region

    Private Class AnonymousInnerClassEnumeration
        Implements System.Collections.IEnumerator

        Private Ptr, Curr As ExceptionTypes

        Public Sub New()
            ' Current is Nothing before the first MoveNext and stays on the last item once
            ' MoveNext returns False.
            Ptr = ExceptionTypes.First
        End Sub

        Public Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            MoveNext = Not Ptr Is Nothing
            If MoveNext Then
                Curr = Ptr
                Ptr = Ptr.Nxt
            End If
        End Function

        Public Sub Reset() Implements System.Collections.IEnumerator.Reset
            Curr = Nothing
            Ptr = ExceptionTypes.First
        End Sub

        Public ReadOnly Property Current() As Object Implements System.Collections.IEnumerator.Current
            Get
                Return Curr
            End Get
        End Property

    End Class

#Region "  Public Methods - Interface methods for functionality and processing  "

    '*************************************************
    'Prints value out as its name.

    Public Overrides Function ToString() As String
        Return ID
    End Function


#End Region

    '===========================================================

    '*************************************************
    ' Returns the number of ExceptionTypes defined.

    Public Shared Function Size() As Int32
        ' Keys run from 0 to Size - 1, so this is also the item count.
        Return UpperBound
    End Function

    '===========================================================

    '*************************************************
    ' Returns first item in Enumeration

    Public Shared Function FirstItem() As ExceptionTypes
        Return First
    End Function

    '===========================================================

    '*************************************************
    ' Returns last item in Enumeration

    Public Shared Function LastItem() As ExceptionTypes
        Return Last
    End Function

    '===========================================================

    '*************************************************
    ' Allow iterative access to Elements.

    Public Function PrevItem() As ExceptionTypes
        Return Prev

    End Function  '  Method    

    '===========================================================

    '*************************************************
    ' Allow iterative access to Elements.

    Public Function NextItem() As ExceptionTypes
        Return Nxt
    End Function  '  Method

    '===========================================================


    '*************************************************
    ' Walks through all ExceptionTypes defined.

    Public Shared Sub Display()
        Dim ptr As ExceptionTypes = First

        While (Not ptr Is Nothing)

            ptr = ptr.Nxt
        End While

    End Sub  '  Method

    '===========================================================

    '*************************************************
    '  Same as 'display' but returns result in a string.

    Public Shared Function ReturnItemListAsString() As String
        Dim ptr As ExceptionTypes = First
        Dim buf As String = ""

        While (Not ptr Is Nothing)
            ' Produces one ID per line, each ending in a line feed, including the last.
            buf = buf & ptr.ID.ToString & vbLf
            ptr = ptr.Nxt
        End While
        Return buf

    End Function  '  Method

    '===========================================================


    '*************************************************
    ' Returns instance of ExceptionTypes that matches I.
    ' #Parameters
    ' [ I ] [ int ] [ Required ] [ An int representation of ExceptionTypes ]


    '  Initialized to null
    '  Loop until end of list or found.

    Public Shared Function MatchKey(ByVal I As Int32) As ExceptionTypes
        ' Matches Key, the position, not ErrNum, so MatchKey(98001) returns Nothing.
        Dim ptr As ExceptionTypes
        Try
            ptr = FirstItem()

            ' And does not short-circuit, so at the end of the list ptr.Key is read on
            ' Nothing. The exception is caught and Nothing is returned.
            While (Not ptr Is Nothing) And (Not ptr.Key = I)

                ptr = ptr.Nxt

            End While

        Catch ex As Exception
            Return Nothing
        End Try
        Return ptr

    End Function  '  Method

    '===========================================================

    '*************************************************
    ' Returns instance of ExceptionTypes that matches S.
    ' #Parameters
    ' [ S ] [ String ] [ Required ] [ A String representation of a ExceptionTypes ]

    '  Initialized to null
    '  Loop until end of list or found.

    Public Shared Function MatchStr(ByVal S As String) As ExceptionTypes
        ' Case-sensitive match on ID. A Nothing argument throws inside the Try and yields
        ' Nothing.
        Dim ptr As ExceptionTypes

        Try
            ptr = FirstItem()

            ' As in MatchKey, a miss ends in a caught exception because And evaluates both
            ' sides.
            While (Not ptr Is Nothing) And (Not S.Equals(ptr.ToString()))
                ptr = ptr.Nxt

            End While

        Catch ex As Exception
            Return Nothing
        End Try
        Return ptr

    End Function  '  Method

    '===========================================================

    '*************************************************
    ' Returns instance of ExceptionTypes that matches S.
    ' #Parameters
    ' [ S ] [ String ] [ Required ] [ A String representation of the ExceptionTypes Decription]

    '  Initialized to null
    '  Loop until end of list or found.

    Public Shared Function MatchDesc(ByVal S As String) As ExceptionTypes
        Dim ptr As ExceptionTypes
        Try
            ptr = FirstItem()

            ' AndAlso stops at the end of the list, so a miss returns Nothing without an
            ' exception. The Try only matters for a Nothing argument.
            While (Not ptr Is Nothing) AndAlso (Not S.Equals(ptr.Description))
                ptr = ptr.Nxt
            End While

        Catch ex As Exception
            Return Nothing
        End Try
        Return ptr
    End Function  '  Method

#Region "  ****** UNIT TEST CODE GOES BELOW THIS LINE ****** "

    Public Shared Function Test() As Boolean

        Display()

        Dim testVar As ExceptionTypes
        Dim enumVar As System.Collections.IEnumerator
        Dim result As String

        Try
            ' Key 1 is the second declared item, DBFACTORY_MSG.
            testVar = MatchKey(1)
            result = testVar.ToString
        Catch ex As Exception
            result = "could not MatchKey"
        End Try

        Try
            testVar = MatchStr("GENERAL_MSG")
            result = testVar.ToString
        Catch ex As Exception
            result = "could not MatchStr"
        End Try

        Try
            testVar = MatchDesc(GENERAL_MSG.Description)
            result = testVar.ToString
        Catch ex As Exception
            result = "could not MatchDesc"
        End Try

        ' Test Elements enumeration
        enumVar = Elements()
        While enumVar.MoveNext()
            testVar = CType(enumVar.Current, ExceptionTypes)
        End While

        Return True
    End Function  '  Test Method

#End Region '  Unit Tests
End Class
