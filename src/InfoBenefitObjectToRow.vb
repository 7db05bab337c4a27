Imports TELTANORSystem.ConstantsAndStructures
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' Holds the benefit object to report row mapping for one district and year, always as 90 rows.
''' Search loads it from the server and UpdateData sends it back.
''' </summary>
Public Class InfoBenefitObjectToRow

#Region " PROPERTIES "

    'Public Properties
    Public Property SearchParms() As BenefitObjectToRowSearchParms
        Get
            Return _SearchParms
        End Get
        Set(ByVal value As BenefitObjectToRowSearchParms)
            _SearchParms = value
        End Set
    End Property
    Public ReadOnly Property RecordCount() As Integer
        Get
            Return _RecordCount
        End Get
    End Property
    Public ReadOnly Property MaxBenefitObjectToRow() As Integer
        Get
            Return _MaxBenefitObjectToRow + 1
        End Get
    End Property
    Default Public ReadOnly Property Result_BenefitObjectToRow(ByVal idx As Integer) As BenefitObjectToRowSearchData 'Linked to search results
        Get
            Return _SearchData(idx)
        End Get
    End Property
    Public Property SearchDataAsDataset() As DataSet
        Get
            Return _SearchData_DataSet
        End Get
        Set(ByVal value As DataSet)
            _SearchData_DataSet = value
        End Set
    End Property
    'Protected Properties
    Protected Friend ReadOnly Property IsSearching() As Boolean
        Get
            Return _IsSearching
        End Get
    End Property
#End Region 'Properties

#Region " FIELDS "

    'Private Fields
    Private _IsSearching As Boolean = False
    Private _IsUpdating As Boolean = False
    Private _IsProcessing As Boolean = False
    Private _District As String
    Private _Year As String
    Private _MaxBenefitObjectToRow As Integer = 0
    Private _SearchData() As BenefitObjectToRowSearchData
    Private _SearchParms As BenefitObjectToRowSearchParms
    Private _SearchData_DataSet As New DataSet
    Private _RecordCount As Integer = 0
#End Region 'Fields

#Region " ROUTINES "

    'Private methods
    Private Sub HandleTimeout(ByVal sender As Object)

        Try
            RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf ProcessBenefitObjectToRowSearch
        Catch e As Exception
        End Try

        Try
            RemoveHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf HandleTimeout
        Catch e As Exception
        End Try

        _IsSearching = False
        _IsUpdating = False
        _IsProcessing = False

        ' send back our response here
        EntryPoint._mainForm.DisplayStatus("Server timed out")

    End Sub

    'Protected Friend methods
    Protected Friend Sub UpdateData(ByRef UpdateSocket As TELTANORSocketProxy)

        Dim dta As New DataTable
        dta = _SearchData_DataSet.Tables("BenefitObjectToRow")
        Dim col As New DataColumn
        Dim row As DataRow
        Dim intCount As Integer
        Dim intRecordCount As Integer
        ' Each record is a 2 digit row number, a 16 character name, an 8 character object and an 8
        ' character mask, so 34 characters, the same width as
        ' BenefitObjectToRowSearchData.ToString.
        Dim MaxBytes As Integer = 34
        Dim ParmString As String = ""

        'event handler to fire when the server replies.
        AddHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf BenefitObjectToRowUpdateDone
        AddHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf HandleTimeout

        _IsUpdating = True

        '*** Show the world we are doing something
        EntryPoint._mainForm.DisplayStatus("Processing BenefitObjectToRow Update")

        '*** Send the information to the server to let it know we are about to start
        ParmString = String.Format("{0:00}", _SearchParms.District) + String.Format("{0:00}", _SearchParms.Year)

        UpdateSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "12", "02", "01", "Y", ParmString))

        '*** Now lets get it ready and send the data to the DB
        ParmString = ""
        ' No rows are skipped here, so every row in the table is sent.
        _RecordCount = dta.Rows.Count
        For Each row In dta.Rows
            'Now to put together the string to post it to the server to update
            Dim strTemp As New StringBuilder(String.Format("{0:00}", intCount + 1))
            ' A blank name sends blank object and mask fields of 8 spaces each, whatever the row
            ' holds.
            If row("gBenOtoRName").ToString.Trim.Length < 1 Then

                ' Allow user to delete all segments by blanking out the benefitobj name
                strTemp.Append(Right(row("gBenOtoRName").ToString.PadRight(16), 16))
                strTemp.Append(" ".PadRight(8))
                strTemp.Append(" ".PadRight(8))
            Else
                ' Names longer than 16 characters keep only their last 16, though the column's
                ' MaxLength of 16 normally prevents that.
                strTemp.Append(Right(row("gBenOtoRName").ToString.PadRight(16), 16))
                ' Object and mask are zero-filled on the left to 8 characters: "5100" becomes
                ' "00005100".
                strTemp.Append(Right(row("gBenOtoRObject").ToString.PadLeft(8, "0"c), 8))
                strTemp.Append(Right(row("gBenOtoRMask").ToString.PadLeft(8, "0"c), 8))
            End If
            ParmString &= strTemp.ToString
            intCount += 1

            ' With 34 character records this first triggers at 220 records (7480 characters).
            If ParmString.Length + 141 > 7600 Then
                UpdateSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "12", "02", "02", "Y", ParmString, "Benefits", "Benefits", MaxBytes, intCount))
                intCount = 0
                ParmString = ""
            End If
        Next
        If ParmString.Length > 0 Then
            UpdateSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "12", "02", "02", "Y", ParmString, "Benefits", "Benefits", MaxBytes, intCount))
        End If

        '*** Send final command that the data has been sent and update can be applied
        UpdateSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "12", "02", "03", "Y", "Done"))

        '*** Clean up
        _SearchData_DataSet.AcceptChanges()

        ' Pumps Windows messages until BenefitObjectToRowUpdateDone clears the flag.
        Do While _IsUpdating
            System.Windows.Forms.Application.DoEvents()
        Loop

        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

    End Sub
    Protected Friend Sub BenefitObjectToRowUpdateDone(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        'removing handler
        RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf BenefitObjectToRowUpdateDone
        RemoveHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf HandleTimeout
        _IsProcessing = True
        _IsUpdating = False
        EntryPoint._mainForm.DisplayStatus("")
        TELTANORGlobal.CloseProgress()
        _IsProcessing = False

    End Sub
    ''' <summary>
    ''' Maps the server records onto 90 fixed row slots and rebuilds the DataSet.
    ''' </summary>
    Protected Friend Sub ProcessBenefitObjectToRowSearch(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        'We now have a response from the server
        RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf ProcessBenefitObjectToRowSearch
        RemoveHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf HandleTimeout

        'Initial values
        _IsProcessing = True
        _IsSearching = False
        _RecordCount = 0
        ReDim _SearchData(0)
        _SearchData_DataSet.Clear()

        'Get the last set of records that the server sent back
        Dim strRecords() As String = EntryPoint._SocketCallBack.Records

        ReDim _SearchData(0)
        ' The empty record measures the fixed record width, which is 34 characters.
        Dim intLen As Integer = _SearchData(0).ToString.Length

        'Split the server requests in to an array
        Dim strValues() As String = Nothing
        ' When nothing came back, strValues stays Nothing and all 90 slots are filled with blanks
        ' below.
        If strRecords(0) IsNot Nothing Then
            strValues = SplitRecords(strRecords, intLen)
        End If


        'clear out our data search area and create a record for each row
        _RecordCount = 90
        ReDim _SearchData(_RecordCount - 1)

        For j As Integer = 0 To _RecordCount - 1
            Dim FoundRecord As Boolean = False
            If Not strValues Is Nothing Then
                For i As Integer = 0 To UBound(strValues)
                    ' The first two characters are a 1-based row number and must be numeric,
                    ' because CDbl throws otherwise. When two records share a row number, the
                    ' later one wins.
                    If CDbl(strValues(i).Substring(0, 2)) - 1 = j Then
                        FoundRecord = True
                        ' The offsets 0, 2, 18 and 26 follow the 2/16/8/8 layout of ToString.
                        _SearchData(j).Object_Row = strValues(i).Substring(0, 2)
                        _SearchData(j).Object_Name = strValues(i).Substring(2, 16)
                        _SearchData(j).Object_Value = strValues(i).Substring(18, 8)
                        _SearchData(j).Object_Mask = strValues(i).Substring(26, 8)
                    End If
                Next i
            End If
            'If the record was not found, just put the default information in place
            If Not FoundRecord Then
                ' Unmatched slots carry the zero-based index unpadded, so slot 4 gets "4".
                ' Object_Row is not copied into the table.
                _SearchData(j).Object_Row = j.ToString
                _SearchData(j).Object_Name = Space(16)
                _SearchData(j).Object_Value = Space(8)
                _SearchData(j).Object_Mask = Space(8)
            End If
        Next j

        'We now need to marry our returned data into the appropriate columns.
        Dim dta As New DataTable
        dta.TableName = "BenefitObjectToRow"
        Try
            ' A new DataSet replaces the one cleared above, so callers must read
            ' SearchDataAsDataset again.
            _SearchData_DataSet = New DataSet

            'create columns
            Dim col As DataColumn
            Dim row As DataRow

            col = New DataColumn
            col.ColumnName = "gBenOtoRName"
            col.MaxLength = 16
            col.DataType = System.Type.GetType("System.String")
            dta.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "gBenOtoRObject"
            col.MaxLength = 8
            col.DataType = System.Type.GetType("System.String")
            dta.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "gBenOtoRMask"
            col.MaxLength = 8
            col.DataType = System.Type.GetType("System.String")
            dta.Columns.Add(col)

            'Load data based on the previously retrieved array of values.
            'From this level down you will be creating rows and populating the values
            'Each column that exists should have a value assigned to it
            For i As Integer = 0 To _RecordCount - 1
                row = dta.NewRow
                Try
                    ' The name keeps any leading spaces, while object and mask are trimmed on both
                    ' sides. UpdateData zero-fills object and mask back to 8 characters.
                    row("gBenOtoRName") = RTrim(_SearchData(i).Object_Name)
                    row("gBenOtoRObject") = Trim(_SearchData(i).Object_Value)
                    row("gBenOtoRMask") = Trim(_SearchData(i).Object_Mask)
                Catch ex As Exception
                    'Just means we don't have a tag with this data id
                End Try
                dta.Rows.Add(row)
            Next
            ' The 90 loaded rows start out Unchanged.
            dta.AcceptChanges()
            _SearchData_DataSet.Tables.Add(dta)
        Catch ex As Exception
            ' After any failure the property returns Nothing.
            _SearchData_DataSet = Nothing
        End Try

        EntryPoint._mainForm.DisplayStatus("")
        TELTANORGlobal.CloseProgress()
        _IsProcessing = False

    End Sub
    ''' <summary>
    ''' Sends the request and blocks, while pumping messages, until the reply has been processed or
    ''' the server times out.
    ''' </summary>
    Protected Friend Sub Search(ByRef SearchSocket As TELTANORSocketProxy)

        '*** Get the parmeters to the correct string format
        Dim strParms As String = _SearchParms.ToString

        '*** Assign the search parms to our class variables for later use
        _District = _SearchParms.District
        _Year = _SearchParms.Year

        '*** Set up the callback to handle records in different arrays
        EntryPoint._SocketCallBack.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        ' Clearing the cache keeps records from an earlier request out of this result.
        EntryPoint._SocketCallBack.ResetRecords()

        'event handler to fire when the server replies.
        AddHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf ProcessBenefitObjectToRowSearch
        AddHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf HandleTimeout

        'Now send the request to the server
        _IsSearching = True
        _SearchData = Nothing
        SearchSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(SearchSocket.TaskInfo, "12", "01", "00", "Y", strParms))

        Do While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        Loop

        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

    End Sub

#End Region 'Routines

#Region " STRUCTURES "

    'Public Structures for variables to be used as parameters
    Public Structure BenefitObjectToRowSearchParms
        Implements IComparable(Of BenefitObjectToRowSearchParms)
        Public District As String
        Public Year As String


        ''' <summary>
        ''' Builds a 4 character key from District and Year, two characters each, padded or cut.
        ''' </summary>
        Public Overrides Function ToString() As String

            Dim strTemp As New StringBuilder

            strTemp.Append(Left(District & Space(2), 2))
            strTemp.Append(Left(Year & Space(2), 2))

            Return strTemp.ToString

        End Function

        Public Function CompareTo(ByVal other As BenefitObjectToRowSearchParms) As Integer Implements System.IComparable(Of BenefitObjectToRowSearchParms).CompareTo
            Dim result As Integer = StrComp(Me.District, other.District)
            If result = 0 Then
                result = StrComp(Me.Year, other.Year)
            End If
            Return result
        End Function
    End Structure 'BenefitObjectToRowSearchParms

    'Public Structures for variables used as Search results
    Public Structure BenefitObjectToRowSearchData
        ''' <summary>
        ''' Fixed-width record layout, 2 + 16 + 8 + 8 characters. Its ToString length sets the split
        ''' width for the server reply.
        ''' </summary>
        Public Object_Row As String
        Public Object_Name As String
        Public Object_Value As String
        Public Object_Mask As String

        ''' <summary>
        ''' The argument exists only because a Structure cannot declare a parameterless Sub New;
        ''' this constructor sets the fields to empty strings instead of Nothing.
        ''' </summary>
        Public Sub New(ByVal dummy As String)
            Object_Row = ""
            Object_Name = ""
            Object_Value = ""
            Object_Mask = ""

        End Sub

        Public Overrides Function ToString() As String

            Dim strTemp As New StringBuilder
            strTemp.Append(Left(Object_Row & Space(2), 2))            'Length = 2
            strTemp.Append(Left(Object_Name & Space(16), 16))           'Length = 16
            strTemp.Append(Left(Object_Value & Space(8), 8))           'Length = 8
            strTemp.Append(Left(Object_Mask & Space(8), 8))           'Length = 8

            Return strTemp.ToString

        End Function

    End Structure 'BenefitObjectToRowSearchData
#End Region 'Structures

End Class 'InfoBenefitObjectToRow
