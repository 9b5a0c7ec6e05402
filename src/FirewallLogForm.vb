' Loads a space-delimited firewall log, filters it and summarises its traffic in grids and charts.
' On load, the form fills service and protocol lookup tables from pipe-delimited files beside the
' executable and defines the columns of every table. Each run, started from the menu and then
' every five minutes by the timer, does the following: copies the configured log to the temp
' folder, parses it into tblBase1, filters it into tblBase2, builds four top-ten summaries and a
' suggestions table from tblBase2, and then charts the grid contents. Runs share the DataSet
' tables and exclusionList, which readLog resets and loadCSV extends. loadCSV must precede the
' Build functions, and BindCharts must follow the grid bindings.
Imports Microsoft.VisualBasic.FileIO
Imports System.IO

Public Class FirewallLogForm

    ''' <summary>
    ''' Ends with a backslash so data file names such as db-services.txt can be appended directly.
    ''' </summary>
    Public AppDirectory As String = Application.StartupPath & "\"
    ''' <summary>
    ''' Subtracted in fitForm so proportional column widths leave room for the vertical scrollbar.
    ''' </summary>
    Public ScrollBarWidth As Integer = SystemInformation.VerticalScrollBarWidth
    Public Const ForReading As Integer = 1
    Public Const ForWriting As Integer = 2
    Public Const ForAppending As Integer = 8
    ''' <summary>
    ''' Status text built during a run, for example " UDP, DROP, (Analysing 120 of 500 rows)";
    ''' readLog empties it at the start of each run and loadCSV appends to it.
    ''' </summary>
    Private exclusionList As String = ""
    ''' <summary>
    ''' GetTempPath returns a path ending in a separator, so file names are concatenated without
    ''' adding one.
    ''' </summary>
    Public TempDirectory As String = System.IO.Path.GetTempPath

    ''' <summary>
    ''' Current firewall log file full path + filename (can't pass dynamic value to project properties)
    ''' </summary>
    ''' <remarks></remarks>
    Private logFileName As String = My.Settings.usrLogFileName

    ''' <summary>
    ''' Temporary firewall log base file name
    ''' </summary>
    ''' <remarks></remarks>
    Private tempLogFileName As String = TempDirectory & "pfirewall-tmp.txt"


    ''' <summary>
    ''' DataSet to hold all the results
    ''' </summary>
    ''' <remarks></remarks>
    Private myDataset As New DataSet

    ''' <summary>
    ''' Result Datatable for the firewall log
    ''' </summary>
    ''' <remarks></remarks>
    Private tblBase1 As DataTable = myDataset.Tables.Add("tblBase1")

    ''' <summary>
    ''' Result Datatable for the firewall log after filtering
    ''' </summary>
    ''' <remarks></remarks>
    Private tblBase2 As DataTable = myDataset.Tables.Add("tblBase2")


    ''' <summary>
    ''' source Datatable for services and descriptions
    ''' </summary>
    ''' <remarks></remarks>
    Private tblServices As DataTable = myDataset.Tables.Add("tblServices")

    ''' <summary>
    ''' source Datatable for protocols number, name and description
    ''' </summary>
    ''' <remarks></remarks>
    Private tblProtocols As DataTable = myDataset.Tables.Add("tblProtocols")

    ''' <summary>
    ''' source Datatable for suggestions
    ''' </summary>
    ''' <remarks></remarks>
    Private tblSuggestions As DataTable = myDataset.Tables.Add("tblSuggestions")

    ''' <summary>
    ''' result Datatable for PORTS
    ''' </summary>
    ''' <remarks></remarks>
    Private tblResult1 As New DataTable

    ''' <summary>
    ''' result Datatable for SOURCE-IP
    ''' </summary>
    ''' <remarks></remarks>
    Private tblResult2 As New DataTable

    ''' <summary>
    ''' result Datatable for CONVERSATIONS
    ''' </summary>
    ''' <remarks></remarks>
    Private tblResult3 As New DataTable

    ''' <summary>
    ''' result Datatable for PROTOCOLS
    ''' </summary>
    ''' <remarks></remarks>
    Private tblResult4 As New DataTable

    ''' <summary>
    ''' Loads both lookup tables before anything else, because loadServices and loadProtocols add
    ''' their table columns on each call and can therefore run only once per table.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The results panel stays hidden until readLog completes a run.
        pnlMain.Visible = False
        ToolStripStatusLabel2.Visible = False

        ' Set datasource for services and protocols datagridviews in frmSettings
        My.Forms.SettingsForm.DataGridViewServices.DataSource = loadServices()
        ' The lookup tables are also kept in fields, because the summaries and suggestions later
        ' join against them.
        My.Forms.SettingsForm.DataGridViewProtocols.DataSource = loadProtocols()

        ' ADDING THE COLUMNS TO TABLE
        Dim cols() As Object = {"Date", "Time", "Action", "Protocol", "Src-IP", "Dst-IP", "Src-Port", "Dst-Port", "Size", "TCPFlags", "TCPSYN", "TCPACK", "TCPWIN", "ICMPType", "ICMPCode", "Info", "Path"}
        ' Log fields are added by position, so this column order must match the field order of
        ' each log line, and all values are kept as strings.
        For Each indCol As Object In cols
            ' Column lookups later in the form use other casing, such as "protocol" and
            ' "Src-port"; DataTable resolves those names case-insensitively.
            tblBase1.Columns.Add(indCol, System.Type.GetType("System.String"))
        Next

        ' Packets is typed Int32 so that grid sorting and the "Packets DESC" view sort compare
        ' numbers rather than text.
        tblResult1.Columns.Add("Port", System.Type.GetType("System.String"))
        tblResult1.Columns.Add("Packets", System.Type.GetType("System.Int32"))
        tblResult1.Columns.Add("Description", System.Type.GetType("System.String"))

        tblResult2.Columns.Add("IP Address", System.Type.GetType("System.String"))
        tblResult2.Columns.Add("Packets", System.Type.GetType("System.Int32"))

        tblResult3.Columns.Add("Conversation", System.Type.GetType("System.String"))
        tblResult3.Columns.Add("Packets", System.Type.GetType("System.Int32"))

        tblResult4.Columns.Add("Protocol", System.Type.GetType("System.String"))
        tblResult4.Columns.Add("Packets", System.Type.GetType("System.Int32"))
        tblResult4.Columns.Add("Description", System.Type.GetType("System.String"))

        ' Port is Int32, so the Dst-port strings that BuildSuggestions adds are converted when
        ' each row is added.
        tblSuggestions.Columns.Add("Port", System.Type.GetType("System.Int32"))
        tblSuggestions.Columns.Add("Notes", System.Type.GetType("System.String"))

        ' Without a configured log path, running is disabled and the label prompting for settings
        ' is shown.
        If My.Settings.usrLogFileName.ToString = "" Then
            RunToolStripMenuItem.Enabled = False
            lblConfigureSettings.Visible = True
        Else
            RunToolStripMenuItem.Enabled = True
            lblConfigureSettings.Visible = False
        End If

        ' Read every 5 minutes
        tmrMin.Interval = 300000

        ' Restore main form and splits sizes
        If My.Settings.usrSplit1 > 0 And My.Settings.usrSaveSplits = True Then
            ' Saved sizes are restored only when the first splitter was saved with a positive
            ' distance and saving is enabled.
            Me.Height = My.Settings.usrHeight
            Me.Width = My.Settings.usrWidth
            SplitContainer1.SplitterDistance = My.Settings.usrSplit1
            SplitContainer2.SplitterDistance = My.Settings.usrSplit2
            SplitContainer3.SplitterDistance = My.Settings.usrSplit3
            SplitContainer4.SplitterDistance = My.Settings.usrSplit4
            SplitContainer5.SplitterDistance = My.Settings.usrSplit5
            SplitContainer6.SplitterDistance = My.Settings.usrSplit6
            SplitContainer7.SplitterDistance = My.Settings.usrSplit7
        Else
            ' Defaults: a 750 by 1000 form gives 750/3 = 250 for the vertical split and 1000/4 =
            ' 250 for the others, rounded to Integer on assignment.
            Me.Height = 750
            Me.Width = 1000
            SplitContainer1.SplitterDistance = 1 * (Me.Height / 3)
            SplitContainer3.SplitterDistance = 1 * (Me.Width / 4)
            SplitContainer5.SplitterDistance = 1 * (Me.Width / 4)
            SplitContainer7.SplitterDistance = 1 * (Me.Width / 4)
        End If

    End Sub

    ' ****************************************************************
    ' ************************ Load Services and Protocols ***********
    ' ****************************************************************
    Private Function loadServices() As DataTable

        ' Initialize line counter
        Dim lineNumber As Integer = 0

        ' Status message
        ToolStripStatusLabel1.Text = "Reading services... "
        ' Repaints so the status text appears before the blocking file read.
        Refresh()

        ' Retrieve services and descriptions and iport into a new datatable
        Using parser As New TextFieldParser(AppDirectory & "db-services.txt")
            ' Each service line is split on "|", and lines starting with "#" are skipped by the
            ' parser.
            parser.SetDelimiters(New String() {"|"})
            parser.CommentTokens = New String() {"#"}
            ' These columns are added on every call, so a second call would fail on duplicate
            ' column names.
            tblServices.Columns.Add("Protocol-Port", System.Type.GetType("System.String"))
            tblServices.Columns.Add("Description", System.Type.GetType("System.String"))
            tblServices.Columns.Add("Notes", System.Type.GetType("System.String"))
            While Not parser.EndOfData()
                Try
                    ' Counted before parsing, so the reported total includes lines that fail and
                    ' are skipped.
                    lineNumber += 1
                    Dim currentRow As String() = parser.ReadFields() ' it does everything
                    ' A line with fewer than three fields leaves the remaining columns null; one
                    ' with more than three makes Rows.Add throw, and the line is skipped.
                    tblServices.Rows.Add(currentRow)
                Catch ex As Exception
                    Console.WriteLine("Line is not valid and will be skipped.")
                End Try
            End While
        End Using

        ' Reports attempted lines, not rows actually stored.
        ToolStripStatusLabel1.Text = lineNumber & " services loaded."
        Refresh()
        Return tblServices

    End Function

    ''' <summary>
    ''' Reads db-protocols.txt into tblProtocols as number, code and description. A first field that
    ''' is not numeric fails the Int32 column, and that line is skipped. Like loadServices, it adds
    ''' columns on each call, so it runs once, from the Load handler.
    ''' </summary>
    Private Function loadProtocols() As DataTable

        ' Initialize line counter
        Dim lineNumber As Integer = 0

        ' Status message
        ToolStripStatusLabel1.Text = "Reading protocols... "
        Refresh()

        ' Retrieve protocols and descriptions and iport into a new datatable
        Using parser As New TextFieldParser(AppDirectory & "db-protocols.txt")
            parser.SetDelimiters(New String() {"|"})
            parser.CommentTokens = New String() {"#"}
            ' ProtoNum is compared as text in BuildProtocolSummary via ToString, so 6 is matched
            ' against a log value of "6".
            tblProtocols.Columns.Add("ProtoNum", System.Type.GetType("System.Int32"))
            tblProtocols.Columns.Add("ProtoCode", System.Type.GetType("System.String"))
            tblProtocols.Columns.Add("ProtoDescription", System.Type.GetType("System.String"))
            While Not parser.EndOfData()
                Try
                    lineNumber += 1
                    Dim currentRow As String() = parser.ReadFields() ' it does everything
                    ' Rows with more fields than the three columns throw and are counted but not
                    ' stored.
                    tblProtocols.Rows.Add(currentRow)
                Catch ex As Exception
                    Console.WriteLine("Line is not valid and will be skipped.")
                End Try
            End While
        End Using

        ToolStripStatusLabel1.Text = lineNumber & " protocols loaded."
        Refresh()
        Return tblProtocols

    End Function

    ''' <summary>
    ''' Parses the log copy into tblBase1, gathers exclusion values from settings, and returns the
    ''' filtered rows as tblBase2. On any error it shows a message and returns tblBase2 unchanged,
    ''' which is the previous run's result or the empty initial table. The Build functions all read
    ''' the returned table, so this runs first in each pass.
    ''' </summary>
    Private Function loadCSV(ByVal fName As String) As DataTable

        ' Load the base log into the table exluding line with hashes
        Try
            Dim cntInvalidItems As Integer = 0
            Dim cntValidItems As Integer = 0
            Dim cntTotalItems As Integer
            Dim ActionExclusions As List(Of String)
            Dim PortExclusions As List(Of String)
            Dim DirectionExclusions As List(Of String)
            Dim ProtocolExclusions As List(Of String)

            ' Clear removes the previous run's rows but keeps the 17 columns defined at load.
            tblBase1.Clear()

            Using parser As New TextFieldParser(fName)
                ' A single space is the delimiter, so each space-separated token fills the next
                ' column in order.
                parser.SetDelimiters(New String() {" "})
                parser.CommentTokens = New String() {"#"}

                While Not parser.EndOfData()
                    Try
                        Dim currentRow As String() = parser.ReadFields() ' it does everything
                        ' Field 1 goes to Date, field 2 to Time and so on up to Path; a line with
                        ' more than 17 fields throws and is counted as invalid.
                        tblBase1.Rows.Add(currentRow)
                        cntValidItems += 1
                    Catch ex As Exception
                        cntInvalidItems += 1
                        Console.WriteLine("Line is not valid and will be skipped.")
                    End Try
                End While
            End Using
            ' Counts stored rows only; skipped lines are in cntInvalidItems and are not included
            ' here.
            cntTotalItems = tblBase1.Rows.Count

            ProtocolExclusions = New List(Of String)()
            DirectionExclusions = New List(Of String)()
            ActionExclusions = New List(Of String)()
            PortExclusions = New List(Of String)()

            ' Each enabled setting adds a label to exclusionList and a value to one of four lists;
            ' each list is matched against a different column in the query below.
            If My.Settings.usrExclUDP = True Then
                exclusionList = exclusionList & " UDP,"
                ProtocolExclusions.Add("UDP")
            End If

            If My.Settings.usrExclTCP = True Then
                exclusionList = exclusionList & " TCP,"
                ProtocolExclusions.Add("TCP")
            End If

            If My.Settings.usrExclICMP = True Then
                exclusionList = exclusionList & " ICMP,"
                ProtocolExclusions.Add("ICMP")
            End If

            If My.Settings.usrExclSend = True Then
                exclusionList = exclusionList & " SEND,"
                DirectionExclusions.Add("SEND")
            End If

            If My.Settings.usrExclReceive = True Then
                exclusionList = exclusionList & " RECEIVE,"
                DirectionExclusions.Add("RECEIVE")
            End If

            If My.Settings.usrExclForward = True Then
                exclusionList = exclusionList & " FORWARD,"
                DirectionExclusions.Add("FORWARD")
            End If

            If My.Settings.usrExclUnknown = True Then
                exclusionList = exclusionList & " UNKNOWN,"
                DirectionExclusions.Add("UNKNOWN")
            End If

            If My.Settings.usrExclDrop = True Then
                exclusionList = exclusionList & " DROP,"
                ActionExclusions.Add("DROP")
            End If

            If My.Settings.usrExclAllow = True Then
                exclusionList = exclusionList & " ALLOW,"
                ActionExclusions.Add("ALLOW")
            End If

            ' The label says LOST, but the value matched against the Action column is
            ' INFO-EVENTS-LOST.
            If My.Settings.usrExclLost = True Then
                exclusionList = exclusionList & " LOST,"
                ActionExclusions.Add("INFO-EVENTS-LOST")
            End If

            ' Port keys are Protocol, Src-Port, "-", Dst-Port joined together, so "UDP137-137"
            ' matches UDP traffic from port 137 to port 137.
            If My.Settings.usrExclNetBIOS137 = True Then
                exclusionList = exclusionList & " U137,"
                PortExclusions.Add("UDP137-137")
            End If

            If My.Settings.usrExclNetBIOS138 = True Then
                exclusionList = exclusionList & " U138,"
                PortExclusions.Add("UDP138-138")
            End If

            If My.Settings.usrExclDHCP = True Then
                exclusionList = exclusionList & " DHCP,"
                ' Source port 68 to destination port 67 over UDP.
                PortExclusions.Add("UDP68-67")
            End If

            ' A row is kept only when none of the four lists contains its value. Distinct compares
            ' DataRow objects by reference, so identical log lines stay as separate rows and each
            ' is counted.
            Dim filteredRows = (From item In tblBase1.AsEnumerable
                                Where (Not ProtocolExclusions.Contains(item.Item("protocol")) _
                                       And Not DirectionExclusions.Contains(item.Item("path")) _
                                       And Not ActionExclusions.Contains(item.Item("action")) _
                                       And Not PortExclusions.Contains(item.Item("Protocol") & item.Item("Src-port") & "-" & item.Item("Dst-port")) _
                                       ) Select item).Distinct()

            ' CopyToDataTable builds a new table with tblBase1's schema and replaces the field, so
            ' the "tblBase2" table added to myDataset is no longer the one referenced. It throws
            ' when no rows survive the filter, which leads to the error message below.
            tblBase2 = filteredRows.CopyToDataTable

            Dim rowCountRes As Integer = tblBase2.Rows.Count
            ' Example: 120 rows kept from 500 loaded appends " (Analysing 120 of 500 rows)".
            exclusionList = exclusionList & " (Analysing " & rowCountRes & " of " & cntTotalItems & " rows)"

        Catch ex As Exception
            ' Reached also when the log is empty or every row is excluded, because CopyToDataTable
            ' throws on an empty sequence.
            MessageBox.Show("Error in filtering log." & vbNewLine & vbNewLine & "Try removing any exclusions you may have set, and check that the configured log file contains data.")
        End Try

        Return tblBase2

    End Function

    ' ****************************************************************
    ' ***************** Process Results **********************
    ' ****************************************************************
    Public Function BuildServiceSummary()

        ' Clear up the resulting tables 
        tblResult1.Clear()

        ' Read the services
        Dim services = tblServices.AsEnumerable

        ' Start with logtable

        Dim grQueryResult1 = From row In tblBase2
                             Group By key = row("Protocol") & "-" & row("Dst-port") Into total = Count()
                             Select protoport = key, packetcount = total
                             Order By packetcount Descending
                             Take 10

        ' Rows are grouped by keys such as "TCP-443" and the ten largest counts are kept; ties
        ' keep the order in which groups first appear, because LINQ ordering is stable.
        For Each item In grQueryResult1

            ' Finds the first service whose trimmed Protocol-Port equals the key; the description
            ' stays empty when no service matches.
            Dim serviceDescription = "" : For Each thisDesc In (From row In services Where item.protoport.ToString.Trim.Equals(row.Item("Protocol-Port").ToString.Trim) Select row("Description") Take 1)
                serviceDescription = thisDesc.ToString
            Next

            ' The same tblResult1 object is cleared and refilled on every run, so a rebound grid
            ' sees only current rows.
            tblResult1.Rows.Add(item.protoport, item.packetcount, serviceDescription)

        Next item

        Return tblResult1

    End Function

    ''' <summary>
    ''' Groups filtered rows by source IP text, counts rows per address and keeps the ten largest,
    ''' filling tblResult2. readLog may later append a Hostname column to the grid bound to this
    ''' table, not to the table itself.
    ''' </summary>
    Public Function BuildSourceSummary()

        ' Clear up the resulting tables 
        tblResult2.Clear()

        Dim grQueryResult2 = (From row In tblBase2
                              Group By Key = row("Src-IP").ToString Into Count()
                              Select SrcIP = Key, PacketCount = Count
                              Order By PacketCount Descending
                             ).Take(10)

        For Each thisItem In grQueryResult2
            tblResult2.Rows.Add(thisItem.SrcIP, thisItem.PacketCount)
        Next

        Return tblResult2

    End Function

    Public Function BuildConversationSummary()

        ' Clear up the resulting tables 
        tblResult3.Clear()


        Dim grQueryResult2 = (From row In tblBase2
                              Group By Key = row("Src-IP").ToString & " - " & row("Protocol").ToString & "/" & row("Dst-port") Into Count()
                              Select Conversation = Key, PacketCount = Count
                              Order By PacketCount Descending
                             ).Take(10)


        For Each thisItem In grQueryResult2
            tblResult3.Rows.Add(thisItem.Conversation, thisItem.PacketCount)
        Next

        Return tblResult3

    End Function


    ''' <summary>
    ''' Builds the protocol summary in two passes, because the log's Protocol field can be a name or
    ''' a number. The first pass joins it to ProtoCode, such as "TCP", and the second to ProtoNum as
    ''' text, such as "6". Each pass adds up to ten rows, so the table can hold twenty. The
    ''' DefaultView sort then merges both passes by packet count for the bound grid. Protocols that
    ''' match neither column are left out of the summary.
    ''' </summary>
    Public Function BuildProtocolSummary()

        ' Clear up the resulting tables 
        tblResult4.Clear()


        Dim grQueryResult3 = From row In tblBase2
                             Join row2 In tblProtocols
                                 On row("Protocol") Equals row2("ProtoCode")
                             Group By key = row("Protocol"), descrip = row2("ProtoDescription")
                             Into total = Count()
                             Select protocol = key, packetcount = total, description = descrip
                             Order By packetcount Descending
                             Take 10

        For Each thisItem In grQueryResult3
            tblResult4.Rows.Add(thisItem.protocol, thisItem.packetcount, thisItem.description)
        Next

        Dim grQueryResult4 = From row In tblBase2
                             Join row2 In tblProtocols
                                 On row("Protocol") Equals row2("ProtoNum").ToString
                             Group By key = row("Protocol"), descrip = row2("ProtoDescription")
                             Into total = Count()
                             Select protocol = key, packetcount = total, description = descrip
                             Order By packetcount Descending
                             Take 10

        For Each thisItem In grQueryResult4
            tblResult4.Rows.Add(thisItem.protocol, thisItem.packetcount, thisItem.description)
        Next

        ' Sort by descending
        tblResult4.DefaultView.Sort = "Packets DESC"
        ' The rows stay in insertion order; only the grid, through DefaultView, shows them sorted.
        Return tblResult4

    End Function


    ''' <summary>
    ''' Joins filtered rows to services on keys such as "TCP-445" and keeps only services with
    ''' non-empty Notes; a null Notes value gives "" from ToString and is excluded. Results are
    ''' grouped by destination port and note, so each distinct pair yields one suggestion row. The
    ''' counts are computed but not stored. When nothing matches, the status label and menu item
    ''' stay as they were.
    ''' </summary>
    Public Function BuildSuggestions()

        ' Clear existing value so I can insert fresh
        tblSuggestions.Clear()

        Dim counter As Integer = 0
        Dim grQuery = From row In tblBase2
                      Join svc In tblServices On row("Protocol") & "-" & row("Dst-port") Equals svc("Protocol-Port")
                      Where svc.Item("Notes").ToString <> ""
                      Group By key = row("Dst-port"), note = svc("Notes")
                      Into total = Count()
                      Select New With {.port = key, .total = total, .notes = note}

        For Each thisItem In grQuery
            counter += 1
            tblSuggestions.Rows.Add(thisItem.port, thisItem.notes)
        Next

        If counter > 0 Then
            ToolStripStatusLabel2.Visible = True
            ToolStripStatusLabel2.Text = "See suggestions on these results"
            SuggestionsToolStripMenuItem.Enabled = True
        End If

        Return tblSuggestions

    End Function


    ''' <summary>
    ''' Copies the first two cells of each summary grid into name and count arrays and binds them to
    ''' the four charts. It reads the grids rather than the tables, so it must run after readLog has
    ''' bound them. Each array grows by one element per row through ReDim Preserve.
    ''' </summary>
    Public Function BindCharts()

        Dim portNames() As String = {}
        Dim portPackets() As Integer = {}
        Dim sourceNames() As String = {}
        Dim sourcePackets() As Integer = {}
        Dim conversationNames() As String = {}
        Dim conversationPackets() As Integer = {}
        Dim protocolNames() As String = {}
        Dim protocolPackets() As Integer = {}

        ' Rows are read in display order, so Chart4 follows the protocol grid's descending
        ' DefaultView sort rather than the table order.
        For i As Integer = 0 To DataGridView1.RowCount - 1
            ReDim Preserve portNames(i)
            ReDim Preserve portPackets(i)
            portNames(i) = CStr(DataGridView1.Rows(i).Cells(0).Value)
            portPackets(i) = CInt(DataGridView1.Rows(i).Cells(1).Value)
        Next

        For j As Integer = 0 To DataGridView2.RowCount - 1
            ReDim Preserve sourceNames(j)
            ReDim Preserve sourcePackets(j)
            sourceNames(j) = CStr(DataGridView2.Rows(j).Cells(0).Value)
            sourcePackets(j) = CInt(DataGridView2.Rows(j).Cells(1).Value)
        Next

        For k As Integer = 0 To DataGridView3.RowCount - 1
            ReDim Preserve conversationNames(k)
            ReDim Preserve conversationPackets(k)
            conversationNames(k) = CStr(DataGridView3.Rows(k).Cells(0).Value)
            conversationPackets(k) = CInt(DataGridView3.Rows(k).Cells(1).Value)
        Next

        For m As Integer = 0 To DataGridView4.RowCount - 1
            ReDim Preserve protocolNames(m)
            ReDim Preserve protocolPackets(m)
            protocolNames(m) = CStr(DataGridView4.Rows(m).Cells(0).Value)
            protocolPackets(m) = CInt(DataGridView4.Rows(m).Cells(1).Value)
        Next

        ' DataBindXY pairs the arrays by index, so names and counts must stay the same length;
        ' each chart needs a series named "Default".
        Chart1.Series("Default").Points.DataBindXY(portNames, portPackets)
        Chart2.Series("Default").Points.DataBindXY(sourceNames, sourcePackets)
        Chart3.Series("Default").Points.DataBindXY(conversationNames, conversationPackets)
        Chart4.Series("Default").Points.DataBindXY(protocolNames, protocolPackets)

        ' Each series tooltip repeats the caption of the matching label.
        Chart1.Series("Default").ToolTip = Label1.Text
        Chart2.Series("Default").ToolTip = Label2.Text
        Chart3.Series("Default").ToolTip = Label3.Text
        Chart4.Series("Default").ToolTip = Label4.Text

        ' Advances the run's progress bar by one step; readLog resets it to zero at the end of a
        ' successful run.
        ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 1

    End Function


    ' ************************************************************
    ' *************** Main subroutine ****************************
    ' ************************************************************
    Private Sub readLog()

        ' Errors anywhere in the run end up in the Catch block below, which shows a message.
        Try
            ' The timer starts with the first run and then calls readLog every five minutes; it
            ' stays enabled even when the run fails.
            tmrMin.Enabled = True
            ' Reset so exclusion labels from the previous run do not pile up.
            exclusionList = ""
            ' Read again on each run so a path changed in settings takes effect on the next tick.
            logFileName = My.Settings.usrLogFileName

            ToolStripStatusLabel1.Text = "Opening firewall log " & logFileName & "..."
            Refresh()

            ' Initialize some useful variables
            Dim lineRecord As String
            lineRecord = ""
            Dim LineCount As Integer
            LineCount = 0

            ' Read the log file
            ToolStripStatusLabel1.Text = "Extracting data ..."
            Refresh()

            ' File.Copy without overwrite throws if the target exists, so the previous copy is
            ' removed first.
            If IO.File.Exists(tempLogFileName) Then
                IO.File.Delete(tempLogFileName)
            End If

            ' Parsing works on a temp copy; an UnauthorizedAccessException raised here is handled
            ' in the Catch block.
            IO.File.Copy(logFileName, tempLogFileName)

            ' This reader is used only to count records for the status message; loadCSV parses the
            ' file separately.
            Dim objReader As New System.IO.StreamReader(tempLogFileName)

            ToolStripStatusLabel1.Text = "Validating data ..."
            Refresh()

            ' Get number of valid records
            LineCount = 0
            Do While objReader.Peek() >= 0
                lineRecord = objReader.ReadLine()
                ' Counts lines not starting with "#" whose trimmed length exceeds 10 characters,
                ' which excludes headers and near-empty lines.
                If Microsoft.VisualBasic.Left(lineRecord, 1) <> "#" And Len(lineRecord.Trim) > 10 Then
                    LineCount = LineCount + 1
                End If
            Loop
            objReader.Close()

            ToolStripStatusLabel1.Text = "Populating database with " & LineCount & " records ..."
            Refresh()

            ' Clear the datagridview result tables content before starting processing
            DataGridView0.Columns.Clear()
            DataGridView0.DataSource = Nothing
            DataGridView1.Columns.Clear()
            DataGridView1.DataSource = Nothing
            DataGridView2.Columns.Clear()
            DataGridView2.DataSource = Nothing
            DataGridView3.Columns.Clear()
            DataGridView3.DataSource = Nothing
            DataGridView4.Columns.Clear()
            DataGridView4.DataSource = Nothing
            ' The suggestions grid is on the settings form but is refreshed here with the other
            ' results.
            My.Forms.SettingsForm.DataGridViewSuggestions.Columns.Clear()
            My.Forms.SettingsForm.DataGridViewSuggestions.DataSource = Nothing

            ' Step 1
            ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 1

            ' Search Engine
            DataGridView0.DataSource = loadCSV(tempLogFileName)
            ' loadCSV must come first, because every Build function reads the tblBase2 it returns.
            DataGridView1.DataSource = BuildServiceSummary()

            DataGridView2.DataSource = BuildSourceSummary()
            DataGridView3.DataSource = BuildConversationSummary()
            DataGridView4.DataSource = BuildProtocolSummary()
            My.Forms.SettingsForm.DataGridViewSuggestions.DataSource = BuildSuggestions()
            ' Runs after all bindings, because it reads values from the grids.
            BindCharts()

            '------ Process DNS if selected -----------
            If My.Settings.usrUseDNS = True Then
                ' Added as column index 2 after IP Address and Packets; this also lets fitForm
                ' size DataGridView2, which needs more than two columns.
                DataGridView2.Columns.Add("Hostname", "Hostname")

                LineCount = 0
                ToolStripStatusLabel1.Text = "Looking up hostnames ..."
                Refresh()
                If DataGridView2.RowCount > 0 Then
                    For LineCount = 0 To DataGridView2.RowCount - 1
                        ' Lookups run one after another on the UI thread, and each can wait up to
                        ' five seconds, so ten rows can take nearly a minute.
                        DataGridView2.Rows(LineCount).Cells(2).Value = DNSLookup(DataGridView2.Rows(LineCount).Cells(0).Value.ToString)
                    Next
                End If
            End If

            ' Runs after the DNS column may have been added, so the grid column widths account for
            ' it.
            fitForm()
            If exclusionList <> "" Then
                ToolStripStatusLabel1.Text = "Ready. Excluding:" & exclusionList
            Else
                ToolStripStatusLabel1.Text = "Ready."
            End If

            ToolStripProgressBar1.Value = 0
            Refresh()
            ' The results panel is first shown here, after a run completes.
            pnlMain.Visible = True
        Catch ex As Exception
            ' Permission errors get specific guidance; every other error shows its message text.
            If TypeOf ex Is UnauthorizedAccessException Then
                MessageBox.Show("Warning: You do not have permission to access the configured log file. To resolve this:" & vbNewLine & vbNewLine & "a) Grant yourself permssion to the configured log file location" & vbNewLine & vbNewLine & "  OR" & vbNewLine & vbNewLine & "b) Copy the log file to a readable location, and change it in Settings" & vbNewLine & vbNewLine & "  OR" & vbNewLine & vbNewLine & "c) Run this application as an Administrator")
            Else
                MessageBox.Show("Error: " & ex.Message)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Wired to ServicesToolStripMenuItem.Click despite its name; opens the settings dialog on
    ''' TabPage1.
    ''' </summary>
    Private Sub ConfigureSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServicesToolStripMenuItem.Click
        My.Forms.SettingsForm.TabControl1.SelectedTab = My.Forms.SettingsForm.TabPage1
        My.Forms.SettingsForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the same modal settings dialog, on TabPage3.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        My.Forms.SettingsForm.TabControl1.SelectedTab = My.Forms.SettingsForm.TabPage3
        My.Forms.SettingsForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The suggestions menu item, the picture box and the second status label all open TabPage4.
    ''' </summary>
    Private Sub SuggestionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SuggestionsToolStripMenuItem.Click
        My.Forms.SettingsForm.TabControl1.SelectedTab = My.Forms.SettingsForm.TabPage4
        My.Forms.SettingsForm.ShowDialog()
    End Sub

    Private Sub picSuggestions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picSuggestions.Click
        My.Forms.SettingsForm.TabControl1.SelectedTab = My.Forms.SettingsForm.TabPage4
        My.Forms.SettingsForm.ShowDialog()
    End Sub

    '------------------ DNS Lookup Function ---------
    Private Function DNSLookup(ByVal strIP As String)

        Dim hostname As String
        hostname = ""
        Dim parsedIP As System.Net.IPAddress = Nothing

        If strIP.IndexOf(".", 0) > 0 AndAlso System.Net.IPAddress.TryParse(strIP, parsedIP) Then

            Cursor = Cursors.WaitCursor

            Dim oProcess As Process
            Dim strDNSFile As String = TempDirectory & "dns_lookup_" & Replace(strIP, ".", "_") & ".txt"
            Dim strDNSText As StreamReader
            Dim sLineText As String
            Dim sDNS As String
            sLineText = ""
            sDNS = ""

            oProcess = New Process
            oProcess.StartInfo.FileName = "cmd.exe"
            ' cmd.exe runs nslookup and redirects its output to the temp file, which is read after
            ' the process ends.
            oProcess.StartInfo.Arguments = "/C nslookup " & strIP & " > """ & strDNSFile & """ && exit"
            oProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            oProcess.StartInfo.CreateNoWindow = True

            oProcess.Start()
            ' Waits at most five seconds, then kills the process so a slow lookup cannot stall the
            ' run indefinitely.
            oProcess.WaitForExit(5000) 'default to 5 secs
            If oProcess.HasExited = False Then
                oProcess.Kill()
            End If

            oProcess.Close()

            ' read the file once it exists and close it
            strDNSText = New StreamReader(strDNSFile)
            ' Takes the text after the first line starting with "Name:", trimmed, as the hostname;
            ' if no such line exists the result stays empty.
            Do While strDNSText.Peek() >= 0
                sLineText = strDNSText.ReadLine()
                If Microsoft.VisualBasic.Left(sLineText, 5) = "Name:" Then
                    sDNS = Replace(sLineText, "Name:", "")
                    sDNS = Trim(sDNS)
                    hostname = sDNS
                    Exit Do
                End If
            Loop
            strDNSText.Close()

            Cursor = Cursors.Default

        End If


        ' Returns "" when the input is not an IP address or no name was found.
        Return hostname

    End Function


    ''' <summary>
    ''' Runs nbtstat -A for the address through cmd.exe, waiting at most five seconds. It then reads
    ''' the redirected output in full and shows it in a message box titled with the IP. The output
    ''' file keeps the dots in its name, for example more_192.168.1.5.txt. The returned hostname is
    ''' never assigned after its initial "", so the function returns "" in all cases.
    ''' </summary>
    Private Function nbtstat(ByVal strIP As String)

        Dim hostname As String
        hostname = ""
        Dim parsedIP As System.Net.IPAddress = Nothing
        If strIP.IndexOf(".", 0) > 0 AndAlso System.Net.IPAddress.TryParse(strIP, parsedIP) Then

            Cursor = Cursors.WaitCursor
            Dim oProcess As Process
            Dim strDNSFile As String = TempDirectory & "more_" & strIP & ".txt"
            Dim strDNSText As StreamReader
            Dim sLineText As String
            Dim sDNS As String
            sLineText = ""
            sDNS = ""

            oProcess = New Process
            oProcess.StartInfo.FileName = "cmd.exe"
            oProcess.StartInfo.Arguments = "/C nbtstat -A " & strIP & " > """ & strDNSFile & """ && exit"
            oProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            oProcess.StartInfo.CreateNoWindow = True

            oProcess.Start()
            oProcess.WaitForExit(5000) 'default to 5 secs
            If oProcess.HasExited = False Then
                oProcess.Kill()
            End If

            oProcess.Close()

            strDNSText = New StreamReader(strDNSFile)
            Do While strDNSText.Peek() >= 0
                sLineText = strDNSText.ReadLine()
                sDNS = sDNS & sLineText & vbCrLf
            Loop

            Cursor = Cursors.Default
            MessageBox.Show(sDNS, "Information for " & strIP)
            strDNSText.Close()
        End If
        Return hostname

    End Function

    Private Sub fitForm()

        ' Resizes only when the form is wider than its minimum size.
        If Me.Size.Width > Me.MinimumSize.Width Then
            pnlMain.Width = Me.Width - 20
            ' The panel fills the client area below its top edge, minus the status strip, the menu
            ' strip and a 15-pixel margin.
            pnlMain.Height = Me.Height - pnlMain.Location.Y - StatusStrip1.Height - MenuStrip1.Size.Height - 15

            If DataGridView1.ColumnCount > 2 Then
                ' Example: a 400-pixel grid with a 17-pixel scrollbar leaves 377, split 20/20/60
                ' into 75, 75 and 226 after rounding to Integer.
                DataGridView1.Columns(0).Width = 0.2 * (DataGridView1.Width - ScrollBarWidth - 6)
                DataGridView1.Columns(1).Width = 0.2 * (DataGridView1.Width - ScrollBarWidth - 6)
                DataGridView1.Columns(2).Width = 0.6 * (DataGridView1.Width - ScrollBarWidth - 6)
            End If
            ' DataGridView2 reaches three columns only after the Hostname column is added, so
            ' without DNS its widths are left as they are.
            If DataGridView2.ColumnCount > 2 Then
                DataGridView2.Columns(0).Width = 0.4 * (DataGridView2.Width - ScrollBarWidth - 6)
                DataGridView2.Columns(1).Width = 0.2 * (DataGridView2.Width - ScrollBarWidth - 6)
                DataGridView2.Columns(2).Width = 0.4 * (DataGridView2.Width - ScrollBarWidth - 6)
            End If

            If DataGridView3.ColumnCount > 1 Then
                DataGridView3.Columns(0).Width = 0.7 * (DataGridView3.Width - ScrollBarWidth - 6)
                DataGridView3.Columns(1).Width = 0.3 * (DataGridView3.Width - ScrollBarWidth - 6)
            End If
            If DataGridView4.ColumnCount > 2 Then
                DataGridView4.Columns(0).Width = 0.2 * (DataGridView4.Width - ScrollBarWidth - 6)
                DataGridView4.Columns(1).Width = 0.2 * (DataGridView4.Width - ScrollBarWidth - 6)
                DataGridView4.Columns(2).Width = 0.6 * (DataGridView4.Width - ScrollBarWidth - 6)
            End If

            ' Centres the settings prompt horizontally and places its top at mid-height.
            lblConfigureSettings.Left = (pnlMain.Width / 2) - (lblConfigureSettings.Width / 2)
            lblConfigureSettings.Top = pnlMain.Height / 2

        End If
    End Sub


    ''' <summary>
    ''' Closes the settings form first; closing this form then raises FormClosing, which saves the
    ''' layout.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ToolStripStatusLabel1.Text = "Closing ..."
        Refresh()
        My.Forms.SettingsForm.Close()
        Me.Close()

    End Sub


    Private Sub RunToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunToolStripMenuItem.Click
        readLog()
    End Sub

    ''' <summary>
    ''' Keeps the settings dialog positioned 100 pixels right of and below this form.
    ''' </summary>
    Private Sub Form1_Move(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Move
        My.Forms.SettingsForm.Left = Me.Left + 100
        My.Forms.SettingsForm.Top = Me.Top + 100
    End Sub

    ''' <summary>
    ''' The raw log grid tracks the form width; the rest of the layout is handled by fitForm.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        DataGridView0.Width = Me.Width - 18
        fitForm()
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveSettings()
    End Sub

    ''' <summary>
    ''' Stores splitter distances and form size; Form1_Load reads them back only when usrSplit1 is
    ''' positive and usrSaveSplits is set.
    ''' </summary>
    Private Sub SaveSettings()
        My.Settings.usrSplit1 = SplitContainer1.SplitterDistance
        My.Settings.usrSplit2 = SplitContainer2.SplitterDistance
        My.Settings.usrSplit3 = SplitContainer3.SplitterDistance
        My.Settings.usrSplit4 = SplitContainer4.SplitterDistance
        My.Settings.usrSplit5 = SplitContainer5.SplitterDistance
        My.Settings.usrSplit6 = SplitContainer6.SplitterDistance
        My.Settings.usrSplit7 = SplitContainer7.SplitterDistance
        My.Settings.usrHeight = Me.Height
        My.Settings.usrWidth = Me.Width

    End Sub

    Private Sub ToolStripStatusLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1.Click
        My.Forms.SettingsForm.TabControl1.SelectedTab = My.Forms.SettingsForm.TabPage1
        My.Forms.SettingsForm.ShowDialog()
    End Sub

    Private Sub ToolStripStatusLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel2.Click
        My.Forms.SettingsForm.TabControl1.SelectedTab = My.Forms.SettingsForm.TabPage4
        My.Forms.SettingsForm.ShowDialog()
    End Sub


    Private Sub lblConfigureSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblConfigureSettings.Click
        My.Forms.SettingsForm.TabControl1.SelectedTab = My.Forms.SettingsForm.TabPage1
        My.Forms.SettingsForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each tick reruns the whole pipeline, including the copy and any DNS lookups.
    ''' </summary>
    Private Sub tmrMin_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMin.Tick
        readLog()
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' SplitContainer3 and SplitContainer5 mirror each other; the range check applies only
    ''' distances strictly between the two panel minimums, and Label2 then sits just right of the
    ''' splitter.
    ''' </summary>
    Private Sub SplitContainer3_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer3.SplitterMoved
        If SplitContainer3.SplitterDistance > SplitContainer3.Panel1MinSize And SplitContainer3.SplitterDistance < (SplitContainer3.Width - SplitContainer3.Panel2MinSize) Then
            SplitContainer5.SplitterDistance = SplitContainer3.SplitterDistance
            Label2.Left = SplitContainer3.SplitterDistance + SplitContainer3.SplitterWidth
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the handler above, copying SplitContainer5's distance back to SplitContainer3.
    ''' </summary>
    Private Sub SplitContainer5_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer5.SplitterMoved
        If SplitContainer5.SplitterDistance > SplitContainer5.Panel1MinSize And SplitContainer5.SplitterDistance < (SplitContainer5.Width - SplitContainer5.Panel2MinSize) Then
            SplitContainer3.SplitterDistance = SplitContainer5.SplitterDistance
            Label2.Left = SplitContainer3.SplitterDistance + SplitContainer3.SplitterWidth
        End If
    End Sub

    ''' <summary>
    ''' Example: distances of 250 and 250 with 4-pixel splitters place Label3 at 250 + 250 + 8 =
    ''' 508.
    ''' </summary>
    Private Sub SplitContainer4_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer4.SplitterMoved
        If SplitContainer4.SplitterDistance > SplitContainer4.Panel1MinSize And SplitContainer4.SplitterDistance < (SplitContainer4.Width - SplitContainer4.Panel2MinSize) Then
            SplitContainer6.SplitterDistance = SplitContainer4.SplitterDistance
            Label3.Left = SplitContainer3.SplitterDistance + SplitContainer4.SplitterDistance + (2 * SplitContainer3.SplitterWidth)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors SplitContainer6 onto SplitContainer4 and moves Label3 the same way.
    ''' </summary>
    Private Sub SplitContainer6_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer6.SplitterMoved
        If SplitContainer6.SplitterDistance > SplitContainer6.Panel1MinSize And SplitContainer6.SplitterDistance < (SplitContainer6.Width - SplitContainer6.Panel2MinSize) Then
            SplitContainer4.SplitterDistance = SplitContainer6.SplitterDistance
            Label3.Left = SplitContainer3.SplitterDistance + SplitContainer4.SplitterDistance + (2 * SplitContainer3.SplitterWidth)
        End If
    End Sub

    ''' <summary>
    ''' Label4 sits after three splitter distances plus three splitter widths, for example 250 + 250
    ''' + 250 + 12 = 762.
    ''' </summary>
    Private Sub SplitContainer7_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer7.SplitterMoved
        If SplitContainer7.SplitterDistance > SplitContainer7.Panel1MinSize And SplitContainer7.SplitterDistance < (SplitContainer7.Width - SplitContainer7.Panel2MinSize) Then
            SplitContainer8.SplitterDistance = SplitContainer7.SplitterDistance
            Label4.Left = SplitContainer3.SplitterDistance + SplitContainer4.SplitterDistance + SplitContainer7.SplitterDistance + (3 * SplitContainer3.SplitterWidth)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors SplitContainer8 onto SplitContainer7 and moves Label4 the same way.
    ''' </summary>
    Private Sub SplitContainer8_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer8.SplitterMoved
        If SplitContainer8.SplitterDistance > SplitContainer8.Panel1MinSize And SplitContainer8.SplitterDistance < (SplitContainer8.Width - SplitContainer8.Panel2MinSize) Then
            SplitContainer7.SplitterDistance = SplitContainer8.SplitterDistance
            Label4.Left = SplitContainer3.SplitterDistance + SplitContainer4.SplitterDistance + SplitContainer7.SplitterDistance + (3 * SplitContainer3.SplitterWidth)
        End If
    End Sub

End Class
