''' <summary>
''' Walks the Windows network through the WNet enumeration API and collects into computerNames the
''' remote names of entries whose display type is server. StartEnum opens a root enumeration handle
''' with GetNetworkHandle, hands it to RecurseNetworkLevels and closes it once the walk returns.
''' RecurseNetworkLevels reads entries in batches into an unmanaged buffer and copies each native
''' record into a managed array. It then opens a child handle for every container and recurses depth
''' first, and the caller that opened a handle is the one that closes it. The shared fStop flag is
''' read once at the start of each level, so setting it stops further descent while levels already
''' running keep reading.
''' </summary>
Module NetEnum

    '--------------------------------------------------------------------------
    '	NetEnum
    '
    '	A VB Module for enumerating network resources (WinNet API functions)
    '
    '	Call the StartEnum sub, with no parameters, to begin enumerating
    '	the network.
    '--------------------------------------------------------------------------

    '--------------------------------------------------------------------------
    'DECLARATIONS REQUIRED FROM
    'Microsoft Knowledge Base Article - Q156724
    'How to use the WNet32 functions from Visual Basic to Enumerate Resources
    '--------------------------------------------------------------------------
    '--------------------------------------------------------------------------
    'constants required by API function calls to enumerate network servers
    Private Const FORMAT_MESSAGE_ALLOCATE_BUFFER As Short = &H100S
    Private Const FORMAT_MESSAGE_FROM_SYSTEM As Short = &H1000S

    Private Const LANG_NEUTRAL As Short = 0
    Private Const SUBLANG_DEFAULT As Short = &H1S

    Private Const GMEM_FIXED As Short = &H0
    Private Const GMEM_ZEROINIT As Short = &H40
    ''' <summary>
    ''' GMEM_FIXED is zero, so GPTR equals &amp;H40: fixed, zero-filled memory whose handle is its
    ''' address, which is why pEntries can be passed straight to WNetEnumResource as a pointer.
    ''' </summary>
    Private Const GPTR As Short = GMEM_FIXED Or GMEM_ZEROINIT

    Private Const LEVEL_NETWORK As Short = 1
    Private Const LEVEL_DOMAIN As Short = 2
    Private Const LEVEL_SERVER As Short = 3
    Private Const LEVEL_SHARE As Short = 4
    Private Const LEVEL_DIRECTORY As Short = 5
    Private Const LEVEL_FILE As Short = 6

    Private Const RESOURCE_CONNECTED As Short = &H1S
    Private Const RESOURCE_GLOBALNET As Short = &H2S
    Private Const RESOURCE_REMEMBERED As Short = &H3S

    Private Const RESOURCEUSAGE_CONNECTABLE As Short = &H1S
    ''' <summary>
    ''' Bit tested against dwUsage to decide whether an entry can be opened as the parent of a
    ''' deeper enumeration.
    ''' </summary>
    Private Const RESOURCEUSAGE_CONTAINER As Short = &H2S
    Private Const RESOURCEUSAGE_RESERVED As Integer = &H80000000

    Private Const RESOURCEDISPLAYTYPE_GENERIC As Short = &H0S
    Private Const RESOURCEDISPLAYTYPE_DOMAIN As Short = &H1S
    ''' <summary>
    ''' The only display type that adds a name to computerNames.
    ''' </summary>
    Private Const RESOURCEDISPLAYTYPE_SERVER As Short = &H2S
    Private Const RESOURCEDISPLAYTYPE_SHARE As Short = &H3S
    Private Const RESOURCEDISPLAYTYPE_FILE As Short = &H4S
    Private Const RESOURCEDISPLAYTYPE_GROUP As Short = &H5S
    Private Const RESOURCEDISPLAYTYPE_NETWORK As Short = &H6S
    Private Const RESOURCEDISPLAYTYPE_ROOT As Short = &H7S
    Private Const RESOURCEDISPLAYTYPE_ADMINSHARE As Short = &H8S
    Private Const RESOURCEDISPLAYTYPE_DIRECTORY As Short = &H9S

    Private Const RESOURCETYPE_ANY As Short = &H0S
    Private Const RESOURCETYPE_DISK As Short = &H1S
    Private Const RESOURCETYPE_PRINT As Short = &H2S
    Private Const RESOURCETYPE_UNKNOWN As Short = &HFFFFS

    'API functions required to enumerate network servers
    Private Declare Function GetLastError Lib "kernel32" () As Integer

    Private Declare Function FormatMessage Lib "kernel32" Alias "FormatMessageA" _
    (ByVal dwFlags As Integer, ByRef lpSource As Object, ByVal dwMessageId As Integer, _
    ByVal dwLanguageId As Integer, ByVal lpBuffer As String, ByVal nSize As Integer, _
    ByRef Arguments As Integer) As Integer

    Private Declare Function CopyString2Pointer Lib "kernel32" Alias "lstrcpyA" _
    (ByVal NewString As Integer, ByVal OldString As String) As Integer

    ''' <summary>
    ''' The destination is ByRef, so RtlMoveMemory writes raw bytes straight into the structure
    ''' passed in; cbCopy must not exceed that structure's size.
    ''' </summary>
    Private Declare Sub CopyMemory Lib "kernel32" Alias "RtlMoveMemory" _
    (ByRef hpvDest As NETRESOURCE, ByVal hpvSource As Integer, ByVal cbCopy As Integer)

    Private Declare Function GlobalAlloc Lib "kernel32" _
    (ByVal wFlags As Integer, ByVal dwBytes As Integer) As Integer

    Private Declare Function GlobalFree Lib "kernel32" (ByVal hMem As Integer) As Integer

    Private Declare Function WNetGetLastError Lib "mpr.dll" Alias "WNetGetLastErrorA" _
  (ByRef lpError As Integer, ByVal lpErrorBuf As String, ByVal nErrorBufSize As Integer, _
   ByVal lpNameBuf As String, ByVal nNameBufSize As Integer) As Integer

    Private Declare Function WNetOpenEnum Lib "mpr.dll" Alias "WNetOpenEnumA" _
  (ByVal dwScope As Integer, ByVal dwType As Integer, ByVal dwUsage As Integer, _
   ByRef lpNetResource As NETRESOURCE, ByRef lphEnum As Integer) As Integer

    ''' <summary>
    ''' lpBuffer is a raw address from GlobalAlloc; lpcCount and lpBufferSize are in/out, the count
    ''' going in as a request and coming back as the number of entries read.
    ''' </summary>
    Private Declare Function WNetEnumResource Lib "mpr.dll" Alias "WNetEnumResourceA" _
  (ByVal hEnum As Integer, ByRef lpcCount As Integer, ByVal lpBuffer As Integer, _
   ByRef lpBufferSize As Integer) As Integer

    Private Declare Function WNetCloseEnum Lib "mpr.dll" (ByVal hEnum As Integer) As Integer

    ''' <summary>
    ''' Through Declare, a ByVal String travels as a writable ANSI buffer whose contents come back
    ''' into the string, which is how lstrcpyA fills it.
    ''' </summary>
    Private Declare Function CopyPointer2String Lib "kernel32" Alias "lstrcpyA" _
      (ByVal NewString As String, ByVal OldString As Integer) As Integer


    ''' <summary>
    ''' Mirrors the native field order with every pointer held in a 4-byte Integer, so the layout
    ''' and Len of 32 bytes match a 32-bit process only; the four name fields are addresses, read
    ''' with PointerToString.
    ''' </summary>
    Private Structure NETRESOURCE
        Dim dwScope As Integer
        Dim dwType As Integer
        Dim dwDisplayType As Integer
        Dim dwUsage As Integer
        Dim lpLocalName As Integer
        Dim lpRemoteName As Integer
        Dim lpComment As Integer
        Dim lpProvider As Integer
    End Structure

    'end of declarations
    '--------------------------------------------------------------------------

    Public computerNames(0) As String
    Public computerIPS(0) As String
    ''' <summary>
    ''' Once True, every level entered afterwards returns at once, while levels already inside their
    ''' loop finish their batches.
    ''' </summary>
    Public fStop As Boolean

    ''' <summary>
    ''' Entry point of the walk: it owns the root handle and closes it after the whole recursion; a
    ''' zero handle means opening failed, and the user is told before anything is read.
    ''' </summary>
    Public Sub StartEnum()

        Dim rootHandle As Integer

        Dim rootResource As NETRESOURCE 'default to all resources
        Dim fromTop As Boolean = True

        ' With fromTop True, GetNetworkHandle ignores rootResource and opens from a zeroed
        ' structure of its own, so rootResource only fills the ByRef parameter.
        rootHandle = GetNetworkHandle(rootResource, fromTop)
        If rootHandle = 0 Then
            MsgBox("Network not found!")
            Exit Sub
        End If

        RecurseNetworkLevels(rootHandle)

        WNetCloseEnum(rootHandle)

    End Sub

    ''' <summary>
    ''' Reads the entries from the handle batch by batch, until ERROR_NO_MORE_ITEMS, records servers,
    ''' and recurses into every container entry.
    ''' </summary>
    Private Sub RecurseNetworkLevels(ByVal lngEnumHandle As Integer)

        Dim nr As NETRESOURCE
        Dim buf_size As Integer
        Dim pEntries As Integer
        Dim lngEntriesRead As Integer
        Dim i As Integer
        Dim lngBufferSize As Integer
        Dim nres() As NETRESOURCE
        Dim pbuff As Integer
        Dim ret As Integer
        Dim lngChildHandle As Integer
        Const MAX_RESULTS As Integer = 1023

        ' With eight 4-byte fields Len(nr) is 32, so the first buffer is 1023 * 32 = 32736 bytes.
        lngBufferSize = MAX_RESULTS * Len(nr)

        ' A count of -1 asks WNetEnumResource for as many entries as fit in the buffer.
        lngEntriesRead = -1

        If fStop Then Exit Sub

NextBuffer:

            ' A fresh block is allocated on every pass through NextBuffer, including retries after
            ' ERROR_MORE_DATA and each later batch.
            pEntries = GlobalAlloc(GPTR, lngBufferSize)

            ret = WNetEnumResource(lngEnumHandle, lngEntriesRead, pEntries, lngBufferSize)

        ' The buffer could not hold even one entry, so it is freed and whatever size lngBufferSize
        ' holds after the call is doubled before the same call is tried again.
        If ret = 234 Then ' ERROR_MORE_DATA
            If pEntries Then GlobalFree(pEntries)
            lngBufferSize = lngBufferSize * 2
            GoTo NextBuffer
        End If

        If ret = 0 Then

            'the following block of calls just extract a bunch of UDTs from a buffer,
            'which is itself a bunch of UDTs
            ReDim nres(lngEntriesRead - 1)
            pbuff = pEntries

            For i = 1 To lngEntriesRead
                ' Copies only the fixed 32-byte record; its name fields remain addresses into
                ' pEntries, so that buffer must stay allocated until PointerToString has read them
                ' below.
                CopyMemory(nr, pbuff, Len(nr))
                nres(i - 1) = nr
                ' Records sit back to back, so with pEntries at address A the third record is read
                ' from A + 64.
                pbuff = pbuff + Len(nr)
            Next i
            'end block

        Else
            ' ERROR_NO_MORE_ITEMS (259) after the last batch, or any other result, frees the buffer
            ' and ends this level.
            Dim buf1 As String = Space(255)
            ' Logs the system text for ret to the debug output, which also happens for the normal
            ' end code.
            FormatMessage(FORMAT_MESSAGE_FROM_SYSTEM, 0, ret, 0, buf1, 255, 0)
            System.Diagnostics.Debug.WriteLine(buf1.Trim)
            If pEntries Then GlobalFree(pEntries)
            Exit Sub
        End If

        ' A successful call that reports no entries ends this level without asking for another
        ' batch.
        If lngEntriesRead <= 0 Then Exit Sub

        'iterate through resources each one might have more resources beneath it so recurse deeper
        For i = 0 To lngEntriesRead - 1

            If strType(nres(i).dwDisplayType) = "Server" Then
                ' computerNames starts with one empty slot at index 0, so the first server lands
                ' at index 1; after two servers UBound is 2.
                ReDim Preserve computerNames(UBound(computerNames, 1) + 1)

                computerNames(UBound(computerNames, 1)) = PointerToString(nres(i).lpRemoteName)
            End If

            ' Bitwise test, so a dwUsage of 3 (connectable and container) still counts as a
            ' container.
            If (nres(i).dwUsage And RESOURCEUSAGE_CONTAINER) = RESOURCEUSAGE_CONTAINER Then

                ' The child gets its own handle, since the parent handle is read again for the next
                ' batch.
                lngChildHandle = GetNetworkHandle(nres(i), False)

                ' A zero handle means the child could not be opened; it is skipped and the loop
                ' moves to the next entry.
                If lngChildHandle Then
                    RecurseNetworkLevels(lngChildHandle)
                    ' Closed here because RecurseNetworkLevels never closes the handle it is
                    ' given.
                    ret = WNetCloseEnum(lngChildHandle)
                End If

            End If
        Next i

        ' Freed last, after every remote name has been copied into a managed string; then the
        ' next batch is asked for, again as many entries as fit.
        If pEntries Then GlobalFree(pEntries)
        lngEntriesRead = -1
        ' Loops back for the next batch on the same handle; only a nonzero ret or an empty batch
        ' ends the loop.
        GoTo NextBuffer

    End Sub

    ''' <summary>
    ''' Writes a server entry's remote name to the debug output, using the same display-type test as
    ''' RecurseNetworkLevels but storing nothing.
    ''' </summary>
    Private Sub ProcessEntry(ByRef nr As NETRESOURCE)
        'print the goods
        If strType(nr.dwDisplayType) = "Server" Then
            System.Diagnostics.Debug.Write(PointerToString(nr.lpRemoteName) & vbCrLf)
        End If

    End Sub

    ''' <summary>
    ''' Copies the ANSI text at address p into a 255-character buffer of nulls and trims the unused
    ''' nulls from the end, giving a managed copy that no longer depends on the unmanaged buffer.
    ''' </summary>
    Private Function PointerToString(ByRef p As Integer) As String
        Dim s As String
        s = New String(ControlChars.NullChar, 255)

        CopyPointer2String(s, p)
        Return s.TrimEnd(ControlChars.NullChar)
    End Function

    ''' <summary>
    ''' Turns a display-type code into a label; group, root and any unlisted code all read as
    ''' "Generic", and the callers here only compare the result with "Server".
    ''' </summary>
    Private Function strType(ByRef lngType As Integer) As String
        Select Case lngType

            Case RESOURCEDISPLAYTYPE_GENERIC
                strType = "Generic"
            Case RESOURCEDISPLAYTYPE_DOMAIN
                strType = "Domain"
            Case RESOURCEDISPLAYTYPE_SERVER
                strType = "Server"
            Case RESOURCEDISPLAYTYPE_SHARE
                strType = "Share"
            Case RESOURCEDISPLAYTYPE_FILE
                strType = "File"
            Case RESOURCEDISPLAYTYPE_GROUP
                strType = "Generic"
            Case RESOURCEDISPLAYTYPE_NETWORK
                strType = "Network"
            Case RESOURCEDISPLAYTYPE_ROOT
                strType = "Generic"
            Case RESOURCEDISPLAYTYPE_ADMINSHARE
                strType = "AdminShare"
            Case RESOURCEDISPLAYTYPE_DIRECTORY
                strType = "Directory"

            Case Else
                strType = "Generic"
        End Select
    End Function

    ''' <summary>
    ''' Opens an enumeration of global-network disk resources, with usage 0 asking for all of them,
    ''' and returns its handle, or 0 on any error after writing the error text to the debug output.
    ''' With fInit True a zeroed structure is passed in place of nrInit; otherwise nrInit is the
    ''' container opened beneath.
    ''' </summary>
    Private Function GetNetworkHandle(ByRef nrInit As NETRESOURCE, Optional ByRef fInit As Boolean = False) As Integer

        Dim hEnum As Integer
        Dim lngError As Integer
        Dim strError As String
        Dim strProvider As String
        Dim nr As New NETRESOURCE
        Dim buf As String

        If fInit Then
            'provide a nullTyped object and a resourceTYpes enumerator
            lngError = WNetOpenEnum(RESOURCE_GLOBALNET, RESOURCETYPE_DISK, 0, nr, hEnum)
        Else
            lngError = WNetOpenEnum(RESOURCE_GLOBALNET, RESOURCETYPE_DISK, 0, nrInit, hEnum)
        End If

        If lngError = 0 Then
            GetNetworkHandle = hEnum
            Exit Function
        End If

        Select Case lngError

            ' The network provider holds the real error, so WNetGetLastError puts its code into
            ' lngError and its text and provider name into the two 255-character buffers.
            Case 1208 ' ERROR_EXTENDED_ERROR

                strError = New String(" "c, 255)
                strProvider = New String(" "c, 255)
                Dim buf2 As String
                buf2 = New String(" "c, 255)

                System.Diagnostics.Debug.WriteLine("An extended error has occurred. ERROR_EXTENDED_ERROR")

                WNetGetLastError(lngError, strError, 255, strProvider, 255)

                System.Diagnostics.Debug.WriteLine(strError.Trim())
                If strProvider.Trim.Length > 0 Then
                    System.Diagnostics.Debug.WriteLine(strProvider.Trim())
                End If

            Case Else
                buf = New String(" "c, 255)
                buf = Space(255)
                FormatMessage(FORMAT_MESSAGE_FROM_SYSTEM, 0, lngError, 0, buf, 255, 0)
                ' Logs the message with the last three characters of its space-trimmed text
                ' removed.
                System.Diagnostics.Debug.WriteLine(Left(Trim(buf), Len(Trim(buf)) - 3))
        End Select
        ' Every failure path reaches here, so callers only need to test the result for zero.
        GetNetworkHandle = 0

    End Function

End Module
