' Sends a field-name query to a server through a socket proxy, waits by pumping the message loop
' until a receive or timeout handler fires, then parses the single returned record into a 16-slot
' FieldName_DATA of fixed-width entries. Search attaches ProcessFieldNamesearch and HandleTimeout
' to _SocketCallBack, and each handler detaches both before clearing the _IsSearching and
' _IsProcessing flags that release Search's wait loops. Separately, the class holds a 16-entry
' sort-field table, reached through the default indexer, which RemoveSortField keeps packed at the
' front.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Public Class FieldNames
    Private _IsSearching As Boolean = False
    Private _IsProcessing As Boolean = False
    Private _FieldNameType As String
    ''' <summary>
    ''' Built with New(False) so its three arrays have 16 slots; a default structure would leave
    ''' them Nothing and FromString would fail.
    ''' </summary>
    Private _SearchResults As New FieldName_DATA(False)
    ''' <summary>
    ''' Only ever 0 or 1, since one record is parsed; Clear resets this count but leaves
    ''' _SearchResults untouched.
    ''' </summary>
    Private _RecordCount As Integer = 0

    Protected Friend ReadOnly Property IsSearching() As Boolean
        Get
            Return _IsSearching
        End Get
    End Property

    Public ReadOnly Property Result_data() As FieldName_DATA
        Get
            Return _SearchResults
        End Get
    End Property


    Public ReadOnly Property Have_Data() As Boolean
        Get
            Return _RecordCount > 0
        End Get
    End Property

    Public Sub RemoveAllSortFields()
        For I As Integer = 0 To 15
            _SortFieldInfo(I).Clear()
        Next
    End Sub
    ''' <summary>
    ''' Clears the first slot whose name matches, then slides the used slots down. Example: A, B, C
    ''' in slots 0 to 2, remove B; slot 1 is blanked, then C is copied to slot 1 and slot 2 cleared.
    ''' </summary>
    Public Sub RemoveSortField(ByVal Field As String)
        For I As Integer = 0 To 15
            If _SortFieldInfo(I).Name = Field Then
                _SortFieldInfo(I).Clear()
                Exit For
            End If
        Next
        Dim LastFieldUsed As Integer = -1
        For I As Integer = 0 To 15
            ' Slots never cleared still have a Name of Nothing, so both Nothing and blank count as
            ' unused.
            If Not _SortFieldInfo(I).Name Is Nothing AndAlso _
              _SortFieldInfo(I).Name.Trim.Length > 0 Then
                LastFieldUsed += 1
                If LastFieldUsed < I Then
                    _SortFieldInfo(LastFieldUsed) = _SortFieldInfo(I)
                    _SortFieldInfo(I).Clear()
                End If
            End If
        Next
    End Sub

    Public Sub Clear()
        _RecordCount = 0
    End Sub

    Private Sub HandleTimeout(ByVal sender As Object)
        ' Each removal has its own Try so a failure on one does not stop the other or the flag
        ' reset.
        Try
            RemoveHandler _SocketCallBack.NotifyReceiveComplete, AddressOf ProcessFieldNamesearch
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _SocketCallBack.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        _IsSearching = False
        _IsProcessing = False
        _mainForm.DisplayStatus("Server timed out")
    End Sub

    Protected Friend Sub ProcessFieldNamesearch(ByVal sender As Object, _
                                            ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)


        RemoveHandler _SocketCallBack.NotifyReceiveComplete, AddressOf ProcessFieldNamesearch
        RemoveHandler _SocketCallBack.NotifyServerTimeout, AddressOf HandleTimeout
        ' Processing is raised before searching is lowered so Search, which waits on searching and
        ' then on processing, cannot slip through both loops before the record is parsed.
        _IsProcessing = True
        _IsSearching = False
        Dim lastRecord As String() = _SocketCallBack.Records
        _RecordCount = 0
        ' Only the first cached record is used; Nothing there means the server returned no rows.
        If lastRecord(LBound(lastRecord)) Is Nothing Then
            _mainForm.DisplayStatus("No records found")
            _IsProcessing = False
            Return
        End If
        _RecordCount = 1
        Application.DoEvents()
        _mainForm.DisplayStatus("Record received. Starting processing..")
        _SearchResults.FromString(lastRecord(LBound(lastRecord)))
        _mainForm.DisplayStatus("")
        _IsProcessing = False
    End Sub

    ''' <summary>
    ''' Blocks the caller until a response or a timeout arrives, while keeping the UI responsive
    ''' through DoEvents.
    ''' </summary>
    Protected Friend Sub [Search](ByRef SearchSocket As TELTANORSocketProxy, ByVal Spec As FieldName_DATA)
        Dim strSpec As String = Spec.ToString
        ' Caching mode and record reset are set before the handlers are attached and the command
        ' is sent.
        _SocketCallBack.Caching() = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SocketCallBack.ResetRecords()
        AddHandler _SocketCallBack.NotifyReceiveComplete, AddressOf ProcessFieldNamesearch
        AddHandler _SocketCallBack.NotifyServerTimeout, AddressOf HandleTimeout
        _IsSearching = True
        SearchSocket.SendCommand( _
                        New ServerCommandInfo(SearchSocket.TaskInfo, _
                                            "05", _
                                            "01", _
                                            "00", "Y", strSpec))
        _mainForm.DisplayStatus("")
        ' These loops end only when one of the handlers clears the flags.
        Do While _IsSearching
            Application.DoEvents()
        Loop
        Do While _IsProcessing
            Application.DoEvents()
        Loop
    End Sub

    Public Structure FieldName_DATA
        Public FieldLength() As Integer
        Public FieldStart() As Integer
        Public Info() As FieldInfo
        ''' <summary>
        ''' Writes 16 entries of 4 + 2 + 12 characters, each part padded or cut to width, giving 288
        ''' characters.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim S As New System.Text.StringBuilder
            For I As Integer = 0 To 15
                S.Append(Microsoft.VisualBasic.Left(Info(I).ID & Space(4), 4))
                S.Append(Microsoft.VisualBasic.Left(Info(I).Mneumonic & Space(2), 2))
                S.Append(Microsoft.VisualBasic.Left(Info(I).Name & Space(12), 12))
            Next
            Return S.ToString
        End Function

        ''' <summary>
        ''' Returns 8 when no entry has the mnemonic; FieldLength is never filled by FromString.
        ''' </summary>
        Public Function FieldMaxLen(ByVal Mneumonic As String) As Integer
            Dim X As Integer = 8
            For I As Integer = 0 To 15
                If Info(I).Mneumonic = Mneumonic Then
                    X = FieldLength(I)
                    Exit For
                End If
            Next
            Return X
        End Function
        ''' <summary>
        ''' Returns 1 when no entry has the mnemonic.
        ''' </summary>
        Public Function FieldStarts(ByVal Mneumonic As String) As Integer
            Dim X As Integer = 1
            For I As Integer = 0 To 15
                If Info(I).Mneumonic = Mneumonic Then
                    X = FieldStart(I)
                    Exit For
                End If
            Next
            Return X
        End Function

        Public Sub FromString(ByVal input As String)
            Dim thisPos As Integer = 0
            input &= Space(300)
            thisPos = 1
            For I As Integer = 0 To 15
                Info(I).ID = Mid(input, thisPos, 4)
                Info(I).Mneumonic = Mid(input, thisPos + 4, 2)
                Info(I).Name = Mid(input, thisPos + 6, 12)
                thisPos += 4 + 2 + 12
            Next
        End Sub
        ''' <summary>
        ''' The argument is ignored; it only gives the structure a constructor that sizes the three
        ''' arrays to 16 slots.
        ''' </summary>
        Public Sub New(ByVal boodummy As Boolean)
            ReDim Info(15)
            ReDim FieldLength(15)
            ReDim FieldStart(15)
        End Sub

    End Structure
    Public Structure FieldInfo
        Public ID As String
        Public Mneumonic As String
        Public Name As String
    End Structure

    Public Structure SortFieldInfo
        Public Name As String
        Public FieldsStartingPositionInAcctclass As Integer
        Public FieldLength As Integer
        Public FirstPositionInFieldToUse As Integer
        Public TotalPositionsToUseFromField As Integer
        ''' <summary>
        ''' Same ignored argument; sets the fields to the same values Clear does.
        ''' </summary>
        Public Sub New(ByVal boodummy As Boolean)
            Name = ""
            FieldsStartingPositionInAcctclass = 0
            FieldLength = 0
            FirstPositionInFieldToUse = 0
            TotalPositionsToUseFromField = 0
        End Sub
        Public Sub Clear()
            Name = "" 'blank if not being used
            FieldsStartingPositionInAcctclass = 0
            FieldLength = 0
            FirstPositionInFieldToUse = 0
            TotalPositionsToUseFromField = 0
        End Sub
    End Structure

    ''' <summary>
    ''' Valid indexes are 0 to 15, the bounds of _SortFieldInfo.
    ''' </summary>
    Default Public Property SortInfo(ByVal idx As Integer) As SortFieldInfo
        Get
            Return _SortFieldInfo(idx)
        End Get
        Set(value As SortFieldInfo)
            _SortFieldInfo(idx) = value
        End Set
    End Property
    Private _SortFieldInfo(15) As SortFieldInfo
End Class
