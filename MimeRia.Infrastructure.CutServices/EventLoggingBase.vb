' Writes event messages to a text file that is opened for appending. Open with no argument reuses
' pFilename, which derived classes can set. A name that is Nothing or empty falls back to
' pDefaultFilename. Write succeeds only between Open and Close. Failures while opening or writing
' go to ExceptionService.Notify and come back as False instead of being thrown.
Imports System.IO
Imports MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN

Public MustInherit Class EventLoggingBase
   Implements IEventLogging
   Protected Const pDefaultFilename As String = "Stellar Default.log"

   ' ***********************************************************
   ' *** default logging
   Dim _writer As StreamWriter

   ' ***********************************************************
   protected pIsOpen As Boolean
   protected pFilename As String

   Public ReadOnly Property IsOpen() As Boolean Implements IEventLogging.IsOpen
      Get
         return pIsOpen
      End Get
   End Property


   ' creates the underlying txt file where the
   ' event messages are logged
   public Overridable Function Open() As Boolean Implements IEventLogging.Open
      If pIsOpen.Equals(true) Then
       Return true
      End If

      return Open(pFilename)
   End Function


   Public Function Open(ByVal filename As String) As Boolean Implements IEventLogging.Open
      ' A second Open does not reopen the file while the log is open, even if it is given a
      ' different name.
      If pIsOpen.Equals(true) Then
         Return true
      End If
      Try
         If filename Is Nothing OrElse filename.Length.Equals(0) Then
            filename = pDefaultFilename
         End If
         ' The True argument appends to an existing file instead of overwriting it.
         _writer = New StreamWriter(filename, true)
         pIsOpen = True
      Catch e As Exception
         ExceptionService.Notify(e)
      End Try
      Return pIsOpen
   End Function


   Public Sub Close() Implements IEventLogging.Close
      If Not _writer Is Nothing Then
         _writer.Close()
      End If
      ' Clears the open flag even when no writer exists, so a later Open can start a new writer.
      pIsOpen = False
   End Sub


   public Overridable Function Write(ByVal msg As String) As Boolean _
      Implements IEventLogging.Write
      If pIsOpen Then
         Try
            _writer.Write(msg)
            Return True
         Catch e As Exception
            ExceptionService.Notify(e)
         End Try
      End If
      Return False
   End Function


   public Overridable Function Write(ByVal msg As String, ByVal logLevel As Integer) As Boolean _
      Implements IEventLogging.Write
      ' The level is ignored, and every message goes through the single-argument Write.
      Return Write(msg)
   End Function

   public Overridable Function GetLogPath() As String Implements IEventLogging.GetLogPath
      Return string.Empty

   End Function
End Class
