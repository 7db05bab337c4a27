Imports TELTANORSystem.ConstantsAndStructures
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' Holds the account class to report column mapping for one district and year. Search loads it from
''' the server as records and as the "BenefitAcctclassToColumn" table, and UpdateData sends the
''' table back.
''' </summary>
Public Class InfoBenefitAcctclassToColumn

#Region " PROPERTIES "

    'Public Properties
    Public Property SearchParms() As BenefitAcctclassToColumnSearchParms
        Get
            Return _SearchParms
        End Get
        Set(ByVal value As BenefitAcctclassToColumnSearchParms)
            _SearchParms = value
        End Set
    End Property
    Public ReadOnly Property RecordCount() As Integer
        Get
            Return _RecordCount
        End Get
    End Property
    ''' <summary>
    ''' Valid indexes run from 0 to RecordCount - 1. Between Search sending its request and the
    ''' reply being processed, the array is Nothing.
    ''' </summary>
    Default Public ReadOnly Property Result_BenefitAcctclassToColumn(ByVal idx As Integer) As BenefitAcctclassToColumnSearchData 'Linked to search results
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
    Private _SearchData() As BenefitAcctclassToColumnSearchData
    Private _SearchParms As BenefitAcctclassToColumnSearchParms
    Private _SearchData_DataSet As New DataSet
    Private _RecordCount As Integer = 0
#End Region 'Fields

#Region " ROUTINES "

    'Private methods
    Private Sub HandleTimeout(ByVal sender As Object)

        ' Each removal is wrapped on its own, so a failure in one still lets the other removal and
        ' the flag reset run.
        Try
            RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf ProcessBenefitAcctclassToColumnSearch
            RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf BenefitAcctclassToColumnUpdateDone
        Catch e As Exception
        End Try

        Try
            RemoveHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf HandleTimeout
        Catch e As Exception
        End Try

        ' Clearing the flags ends the DoEvents wait loops in Search and UpdateData.
        _IsSearching = False
        _IsUpdating = False
        _IsProcessing = False

        ' send back our response here
        EntryPoint._mainForm.DisplayStatus("Server timed out")

    End Sub

    'Protected Friend methods
    Protected Friend Sub UpdateData(ByRef UpdateSocket As TELTANORSocketProxy)

        Dim dta As New DataTable
        dta = _SearchData_DataSet.Tables("BenefitAcctclassToColumn")
        Dim col As New DataColumn
        Dim row As DataRow
        Dim intCount As Integer
        Dim intRecordCount As Integer
        ' Each record is a 2 character column plus a 50 character account class, so 52 characters,
        ' the same width as BenefitAcctclassToColumnSearchData.ToString.
        Const MaxBytes As Integer = 52
        Dim ParmString As String = ""

        'event handler to fire when the server replies.
        AddHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf BenefitAcctclassToColumnUpdateDone
        ' The handlers are registered before any command is sent so that a fast reply is not
        ' missed.
        AddHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf HandleTimeout

        ' Set before sending; BenefitAcctclassToColumnUpdateDone clears it and ends the wait loop
        ' below.
        _IsUpdating = True

        '*** Show the world we are doing something
        EntryPoint._mainForm.DisplayStatus("Processing BenefitAcctclassToColumn Update")

        '*** Send the information to the server to let it know we are about to start
        ParmString = String.Format("{0:00}", _SearchParms.District) + String.Format("{0:00}", _SearchParms.Year)
        UpdateSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "10", "02", "01", "Y", ParmString))

        '*** Now lets get it ready and send the data to the DB
        ParmString = ""
        ' This counts every row in the table, deleted ones included, while intCount counts only
        ' the rows packed into the current batch.
        _RecordCount = dta.Rows.Count
        For Each row In dta.Rows
            ' Reading the fields of a row in the Deleted state throws, so the check has to come
            ' before any access.
            If row.RowState <> DataRowState.Deleted Then 'We don't want to send any rows that were deleted
                'Now to put together the string to post it to the server to update
                Dim strTemp As New StringBuilder(Right("00" & String.Format("{0:00}", row("gBenAtoCColumn")), 2))
                ' Padding and then cutting to 50 makes every record exactly MaxBytes (52)
                ' characters long.
                strTemp.Append(Left(StripAcct(row("gBenAtoCAcctclass").ToString) & StrDup(50, " "), 50))
                ParmString &= strTemp.ToString
                intCount += 1

                ' With 52 character records this first triggers at 144 records (7488 characters),
                ' and the whole batch, including the record that crossed the limit, is sent.
                If ParmString.Length + 141 > 7600 Then
                    TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Processing Benefits" & ShowStopWatch(myStopWatch, 4), intCount, True, False, 0)
                    UpdateSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "10", "02", "02", "Y", ParmString, "BenefitAc2Col", "BenefitAc2Col", MaxBytes, intCount))
                    ' Each batch reports its own record count, so the counter starts again from
                    ' zero.
                    intCount = 0
                    ParmString = ""
                End If
            End If
        Next
        ' Sends the last partial batch. When every row was deleted or the table is empty, nothing
        ' is sent here, but the closing "03" command still goes out.
        If ParmString.Length > 0 Then
            TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Processing Benefits" & ShowStopWatch(myStopWatch, 4), intCount, True, False, 0)
            UpdateSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "10", "02", "02", "Y", ParmString, "BenefitAc2Col", "BenefitAc2Col", MaxBytes, intCount))
        End If

        '*** Send final command that the data has been sent and update can be applied
        UpdateSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(UpdateSocket.TaskInfo, "10", "02", "03", "Y", "Done"))

        '*** Clean up
        _SearchData_DataSet.AcceptChanges()

        ' Pumps Windows messages so the socket callbacks can run. Other UI events can also fire
        ' while this loop waits.
        Do While _IsUpdating
            System.Windows.Forms.Application.DoEvents()
        Loop

        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        TELTANORGlobal.CloseProgress()

    End Sub
    ''' <summary>
    ''' Removes itself so that a later reply on the shared callback does not run it again.
    ''' </summary>
    Protected Friend Sub BenefitAcctclassToColumnUpdateDone(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        'removing handler
        RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf BenefitAcctclassToColumnUpdateDone
        RemoveHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf HandleTimeout
        _IsProcessing = True
        _IsUpdating = False
        EntryPoint._mainForm.DisplayStatus("")
        TELTANORGlobal.CloseProgress()
        _IsProcessing = False

    End Sub
    ''' <summary>
    ''' Parses the cached server records into _SearchData and rebuilds the DataSet.
    ''' </summary>
    Protected Friend Sub ProcessBenefitAcctclassToColumnSearch(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        'We now have a response from the server
        RemoveHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf ProcessBenefitAcctclassToColumnSearch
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
        ' The empty record is built only to measure the fixed record width; its ToString pads to
        ' 52.
        Dim intLen As Integer = _SearchData(0).ToString.Length

        'Split the server requests in to an array
        Dim strValues() As String = Nothing
        ' When nothing came back, a single placeholder with column "01" and a blank account class
        ' is used, so the table always has at least one row.
        If strRecords(0) Is Nothing Then
            ReDim strValues(0)
            strValues(0) = "01" & Space(intLen - 2)
        Else
            strValues = SplitRecords(strRecords, intLen)
        End If

        'clear out our data search area and create a record for each row
        ReDim _SearchData(UBound(strValues))
        _RecordCount = UBound(strValues) + 1

        For j As Integer = 0 To _RecordCount - 1
            _SearchData(j).Column = strValues(j).Substring(0, 2)
            ' Everything after the first two characters is the account class; UpdateData strips it
            ' again with StripAcct before sending.
            _SearchData(j).Acctclass = EntryPoint._mainForm.TeltanorAccountClass0.FormatAcct(strValues(j).Substring(2))
        Next

        'We now need to marry our returned data into the appropriate columns.
        Dim dta As New DataTable
        dta.TableName = "BenefitAcctclassToColumn"
        Try
            ' A new DataSet replaces the one cleared above, so callers must read
            ' SearchDataAsDataset again after each search.
            _SearchData_DataSet = New DataSet

            'create columns
            Dim col As DataColumn
            Dim row As DataRow

            col = New DataColumn
            col.ColumnName = "gBenAtoCColumn"
            col.MaxLength = 2
            col.DataType = System.Type.GetType("System.String")
            dta.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "gBenAtoCAcctclass"
            ' This allows 64 characters for the formatted account class, but UpdateData cuts the
            ' stripped value to 50.
            col.MaxLength = 64
            col.DataType = System.Type.GetType("System.String")
            dta.Columns.Add(col)

            'Load data based on the previously retrieved array of values.
            'From this level down you will be creating rows and populating the values
            'Each column that exists should have a value assigned to it
            For i As Integer = 0 To _RecordCount - 1
                row = dta.NewRow
                Try
                    row("gBenAtoCColumn") = _SearchData(i).Column
                    row("gBenAtoCAcctclass") = RTrim(_SearchData(i).Acctclass)
                Catch ex As Exception
                    'Just means we don't have a tag with this data id
                End Try
                dta.Rows.Add(row)
            Next
            ' Loaded rows start out Unchanged, so only later edits show as changes.
            dta.AcceptChanges()
            _SearchData_DataSet.Tables.Add(dta)
        Catch ex As Exception
            ' After any failure here the property returns Nothing, and callers have to check for
            ' it.
            _SearchData_DataSet = Nothing
        End Try


        EntryPoint._mainForm.DisplayStatus("")
        TELTANORGlobal.CloseProgress()
        ' Clearing this ends Search's second wait loop.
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
        AddHandler EntryPoint._SocketCallBack.NotifyReceiveComplete, AddressOf ProcessBenefitAcctclassToColumnSearch
        AddHandler EntryPoint._SocketCallBack.NotifyServerTimeout, AddressOf HandleTimeout

        'Now send the request to the server
        _IsSearching = True
        _SearchData = Nothing
        SearchSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(SearchSocket.TaskInfo, "10", "01", "00", "Y", strParms))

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
    Public Structure BenefitAcctclassToColumnSearchParms
        Implements IComparable(Of BenefitAcctclassToColumnSearchParms)
        Public District As String
        Public Year As String


        ''' <summary>
        ''' Builds a 4 character key from District and Year, two characters each, padded or cut: "7"
        ''' and "24" become "7 24".
        ''' </summary>
        Public Overrides Function ToString() As String

            Dim strTemp As New StringBuilder

            strTemp.Append(Left(District & Space(2), 2))
            strTemp.Append(Left(Year & Space(2), 2))

            Return strTemp.ToString

        End Function

        Public Function CompareTo(ByVal other As BenefitAcctclassToColumnSearchParms) As Integer Implements System.IComparable(Of BenefitAcctclassToColumnSearchParms).CompareTo
            Dim result As Integer = StrComp(Me.District, other.District)
            If result = 0 Then
                result = StrComp(Me.Year, other.Year)
            End If
            Return result
        End Function
    End Structure 'BenefitAcctclassToColumnSearchParms

    'Public Structures for variables used as Search results
    Public Structure BenefitAcctclassToColumnSearchData
        ''' <summary>
        ''' Fixed-width record layout, 2 + 50 characters. Its ToString length defines the width used
        ''' to split the server reply.
        ''' </summary>
        Public Column As String
        Public Acctclass As String

        ''' <summary>
        ''' The argument exists only because a Structure cannot declare a parameterless Sub New;
        ''' this constructor sets both fields to empty strings instead of Nothing.
        ''' </summary>
        Public Sub New(ByVal dummy As String)
            Column = ""
            Acctclass = ""

        End Sub

        Public Overrides Function ToString() As String

            Dim strTemp As New StringBuilder
            strTemp.Append(Left(Column & Space(2), 2))            'Length = 2
            strTemp.Append(Left(Acctclass & Space(50), 50))          'Length = 50
            Return strTemp.ToString

        End Function

    End Structure 'BenefitAcctclassToColumnSearchData
#End Region 'Structures

End Class 'InfoBenefitAcctclassToColumn
