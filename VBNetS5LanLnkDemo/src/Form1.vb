' Reads a PLC's data areas over the network through the S5LanLnk library's S5Lan object and shows
' the results in a list view. The Open button connects with the entered address and port, and
' SetbOpened switches the form between its connected and unconnected sets of controls. Each read
' button first copies area, DB number, count and start from the form into the shared m_ fields
' through UpdateData. It then calls Plc.Rd with the buffer of its element width and passes a type
' code to FillDataList. Every library call leaves its result in m_Err, which FillDataList checks
' before listing anything and ShowStatus turns into the bilingual status line.
Imports S5LanLnk
Imports System.Reflection
Imports System.IO

Public Class Form1
    Public Sub New()
        MyBase.New()
        Dim FInfo As FileInfo
        InitializeComponent()

        SetbOpened(False)

        ' The help file path is built from the directory of the running assembly, so it does not
        ' depend on the current working directory.
        FInfo = New FileInfo(System.Reflection.Assembly.GetExecutingAssembly.Location())
        helpProvider.HelpNamespace = FInfo.DirectoryName + "\\s5lanlnk.chm"

        SetbOpened(False)
        ' Unlike the help file, oem.bmp is looked up relative to the current working directory; if
        ' it is absent the designer's logo stays.
        If System.IO.File.Exists("oem.bmp") Then
            Logo.Load("oem.bmp")
        End If

        ' Initialize listview
        listData.GridLines = True
        ' FillDataList fills these four columns in this order (address, decimal, hex, ASCII), so
        ' the designer must supply at least four columns.
        listData.Columns(0).Text = "Adr / Addr"
        listData.Columns(1).Text = "Wert/Value(dec.)"
        listData.Columns(2).Text = "Wert/Value(hex)"
        listData.Columns(3).Text = "ASCII"

        listData.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
        listData.Columns(1).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
        listData.Columns(2).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
        listData.Columns(3).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)

        ' Initialize data area
        cbDataArea.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' One connection object serves the whole form. ShowStatus maps E_ALREADY_OPENED to "Open was
    ''' called already".
    ''' </summary>
    Private Plc As New S5LanLnk.S5Lan

    ''' <summary>
    ''' Mirrors the connection state set by SetbOpened; the area selection handler reads it to
    ''' decide whether any read button may be enabled.
    ''' </summary>
    Dim m_bOpened As Boolean

    ''' <summary>
    ''' These fields are written only by UpdateData and then read by Plc.Rd, GetAddrName and
    ''' FillDataList, so the list labels always describe the last accepted input.
    ''' </summary>
    Dim m_uStartAt As UInt32
    Dim m_DataArea As Char
    Dim m_uCount As UInt32
    Dim m_uDBNo As UInt32
    ''' <summary>
    ''' VB array bounds are upper indices, so the integer buffers hold 2049 elements and the double
    ''' buffer 205; FillDataList reads indices 0 to count - 1 of the buffer matching its type code.
    ''' </summary>
    Dim m_WordBuf(2048) As UInt16
    Dim m_ByteBuf(2048) As Byte
    Dim m_DWordBuf(2048) As UInt32
    Dim m_DoubleBuf(204) As Double
    Dim m_Err As Integer

    ''' <summary>
    ''' Indexed by cbDataArea.SelectedIndex in UpdateData and in the selection handler, so the order
    ''' of this array must match the order of the combo box items.
    ''' </summary>
    Dim m_DataAreas() As Char = {"E"c, "A"c, "M"c, "D"c, "X"c, "T"c, "Z"c}

    Private bsD As New BindingSource()


    ''' <summary>
    ''' Validates the address and port, opens the connection and switches the form to its opened
    ''' state only on success.
    ''' </summary>
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Dim uPort As UInt32

        If IPAddress.Text.Length = 0 Then
            MessageBox.Show("Bitte IP-Adresse eingeben. / Please enter ip address.", Me.Text)
            Exit Sub
        End If
        ' TryParse into UInt32 rejects empty text, negative numbers and non-numeric input, so only
        ' a valid unsigned port reaches Open.
        If Not UInt32.TryParse(Port.Text, uPort) Then
            MessageBox.Show("Bitte Port eingeben. / Please enter port.", Me.Text)
            Exit Sub
        End If
        ' Open with "default" timeout.
        m_Err = Plc.Open(IPAddress.Text, uPort, 10000, 10000, 10000)
        ShowStatus()
        ' A failed open leaves the form unconnected so the user can edit the address and try
        ' again.
        If 0 = m_Err Then
            SetbOpened(True)
        End If
    End Sub

    ''' <summary>
    ''' Translates the last library result in m_Err into a status text, colours the status field
    ''' green for zero and pink otherwise, and shows a message box only for non-zero results.
    ''' </summary>
    Private Sub ShowStatus()
        Dim strStatus As String

        Select Case m_Err

            Case S5Lan.Result.E_NOERR
                strStatus = "Aktion erfolgreich. / Action was successfull!"

            Case S5Lan.Result.E_NODATA
                strStatus = "Datenbereich oder DB nicht vorhanden. / Data area DB does not exist!"

            Case S5Lan.Result.E_DATASIZE
                strStatus = "Datenbereich in der SPS zu klein. / Data area in PLC too small!"

            Case S5Lan.Result.E_BADREQFORMAT
                strStatus = "Falsches Datenformat im Requestblock. / Bad data formart in request block!"

            Case S5Lan.Result.E_NO_FREE_DATABUF
                strStatus = "Datenpuffer im S5-LAN zu klein! / Data buffer in S5-LAN too small!"

            Case S5Lan.Result.E_COMMU_ERR
                strStatus = "Zeitüberlauf zwischen SPS und S5-LAN-Modul! / Timeout between S5-LAN module and PLC!"

            Case S5Lan.Result.E_CONNECT_ERR
                strStatus = "Datenfehler auf Netzwerk, S5-LAN hat zu wenig Daten erhalten! / Data error on network S5-LAN didn't receive all data!"

            Case S5Lan.Result.E_TIMEOUT
                strStatus = "Zeitüberlauf! / Timeout!"

            Case S5Lan.Result.E_SOCKERR
                ' Only E_SOCKERR carries a socket error number, which is fetched from the library at
                ' the time the message is built.
                Dim Err1 As Int32 = Plc.GetSockErr()
                strStatus = String.Format("Socketfehler Nr: {0:D} aufgetreten. / Socket error no:{1:D} occurred!", Err1, Err1)

            Case S5Lan.Result.E_TYPE_NOTSUPPORTED
                strStatus = "Datentyp oder Format wird nicht unterstützt! / Data type or data format not supported!"

            Case S5Lan.Result.E_PC_BUFSIZE
                strStatus = "Das übergebene Array hat zuwenig Elemente. / The Array you passed is to small."

            Case S5Lan.Result.E_ALREADY_OPENED
                strStatus = "Die Open-Funktion wurde bereits aufgerufen. / The Open was called already."

            ' Any code not listed above is shown with its raw number, for example 99 gives "...
            ' (Nummer/Number: 99)".
            Case Else
                strStatus = String.Format("Unbekannter Fehler aufgetreten. / Unknown error occured! (Nummer/Number: {0:d})", m_Err)
        End Select

        Status.Text = strStatus
        If 0 <> m_Err Then
            Status.BackColor = Color.LightPink
        Else
            Status.BackColor = Color.LightGreen
        End If
        If 0 <> m_Err Then
            MessageBox.Show(strStatus, "S5-LAN-LINK Demo (VB.Net)  - Fehler / Error")
        End If
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads words into m_WordBuf and lists them with type code 1; the pattern is shared by all
    ''' four read buttons.
    ''' </summary>
    Private Sub btnRdW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRdW.Click
        If UpdateData(True) Then
            Status.Text = "Beschäftigt ... / busy ..."
            ' Rd runs synchronously on the UI thread, so the status text is repainted now;
            ' otherwise "busy" would not appear until the read had finished.
            Status.Refresh()
            Cursor = Cursors.WaitCursor
            m_Err = Plc.Rd(m_DataArea, m_uDBNo, m_uStartAt, m_uCount, m_WordBuf)
            FillDataList(1)
            Cursor = Cursors.Default
        End If
        ShowStatus()
    End Sub

    ''' <summary>
    ''' Reads the input fields into the m_ members and returns False if a required field is empty or
    ''' not a non-negative number. With bGet False, this always returns False.
    ''' </summary>
    Private Function UpdateData(ByVal bGet As Boolean) As Boolean

        ' A DB number is required only for the D and X areas; every other area sends DB number 0
        ' to Rd.
        If bGet Then
            m_DataArea = m_DataAreas(cbDataArea.SelectedIndex)
            If m_DataArea = "X"c OrElse m_DataArea = "D"c Then
                If Not UInt32.TryParse(DBNr.Text, m_uDBNo) Then
                    MessageBox.Show("Bitte DB-Nummer eingeben. / Please enter number of DB.", Me.Text)
                    Return False
                End If
            Else
                m_uDBNo = 0
            End If
            ' Fields are checked in the order DB number, count, start, and the first invalid one
            ' stops the check with its own message.
            If Not UInt32.TryParse(Count.Text, m_uCount) Then
                MessageBox.Show("Bitte Anzahl eingeben. / Please enter a value for count.", Me.Text)
                Return False
            End If
            If Not UInt32.TryParse(Start.Text, m_uStartAt) Then
                MessageBox.Show("Bitte Start eingeben. / Please enter a value for start.", Me.Text)
                Return False
            End If
            Return True
        End If
        Return False
    End Function

    Private Sub btnRdB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRdB.Click
        If UpdateData(True) Then
            Status.Text = "Beschäftigt ... / busy ..."
            Status.Refresh()
            Cursor = Cursors.WaitCursor
            m_Err = Plc.Rd(m_DataArea, m_uDBNo, m_uStartAt, m_uCount, m_ByteBuf)
            Cursor = Cursors.Default
            FillDataList(0)
        End If
        ShowStatus()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' The form returns to its unconnected state whatever Close returns; the result is still
        ' reported through ShowStatus.
        m_Err = Plc.Close()
        SetbOpened(False)
        ShowStatus()
    End Sub

    ''' <summary>
    ''' Builds the address prefix for a list row from the current area and the type code (0 byte, 1
    ''' word, 2 and 3 double word). For example, area M with code 1 gives "MW", to which
    ''' FillDataList appends the address, giving "MW10". D and X prefix the DB number, and T and Z
    ''' ignore the type code.
    ''' </summary>
    Private Function GetAddrName(ByVal DataType As Integer) As String
        If m_DataArea = "D" Then
            If DataType <= 1 Then
                Return String.Format("DB {0} D{1:C}", m_uDBNo, If(0 = DataType, "B", "W"))
            End If
            Return String.Format("DB {0} DD", m_uDBNo)
        End If
        If m_DataArea = "X" Then
            If DataType <= 1 Then
                Return String.Format("DX {0} D{1:C}", m_uDBNo, If(0 = DataType, "B", "W"))
            End If
            Return String.Format("DX {0} DD", m_uDBNo)
        End If
        If m_DataArea = "T" Then
            Return "T "
        End If
        If m_DataArea = "Z" Then
            Return "Z "
        End If
        If DataType <= 1 Then
            Return String.Format("{0}{1}", m_DataArea, If(0 = DataType, "B", "W"))
        Else
            Return String.Format("{0}D", m_DataArea)
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the list from the buffer chosen by DataType (0 bytes, 1 words, 2 reals, 3 double
    ''' words), numbering rows from m_uStartAt in steps that depend on the area.
    ''' </summary>
    Private Sub FillDataList(ByVal DataType As Integer)

        '// Check for data.
        listData.BeginUpdate()
        listData.Items.Clear()
        ' After a failed read the list stays empty. Jumping to the label, rather than returning,
        ' keeps BeginUpdate paired with EndUpdate.
        If m_Err <> 0 Then
            GoTo LEndfunc
        End If
        Dim i As Integer
        Dim sName As String
        sName = GetAddrName(DataType)
        If 0 = DataType Then
            i = 0
            Do While i < CInt(m_uCount)
                Dim sAdr As String
                sAdr = String.Format("{0}", m_uStartAt + i)
                Dim anItem As ListViewItem
                anItem = listData.Items.Add(sName + sAdr)
                anItem.SubItems.Add(String.Format("{0:D}", m_ByteBuf(i)))
                anItem.SubItems.Add(String.Format("0x{0:X2}", m_ByteBuf(i)))
                Dim c As Char
                ' Each byte becomes the character with the same code; zero is shown as a blank,
                ' and any other value in quotes, e.g. 65 gives "'A'".
                c = Convert.ToChar(m_ByteBuf(i))
                Dim sChar As String
                If c <> Convert.ToChar(0) Then
                    sChar = String.Format("'{0:C}'", c)
                Else
                    sChar = " "
                End If
                anItem.SubItems.Add(sChar)
                i = i + 1
            Loop
        Else
            If 1 = DataType Then
                Dim faddresssteps As Integer
                ' For E, A and M, word addresses advance in bytes, so start 10 and count 3 give
                ' MW10, MW12, MW14; other areas count whole words, one step per element.
                If m_DataArea = "M" Or m_DataArea = "E" Or m_DataArea = "A" Then
                    faddresssteps = 2
                Else
                    faddresssteps = 1
                End If
                i = 0
                Do While i < CInt(m_uCount)
                    Dim sAdr2 As String
                    sAdr2 = String.Format("{0}", m_uStartAt + i * faddresssteps)
                    Dim anItem2 As ListViewItem
                    anItem2 = listData.Items.Add(sName + sAdr2)
                    anItem2.SubItems.Add(String.Format("{0:D}", m_WordBuf(i)))
                    anItem2.SubItems.Add(String.Format("0x{0:X4}", m_WordBuf(i)))
                    Dim cleft As Char
                    ' The low byte is listed first, so the word 0x4142 shows as "'B''A'".
                    cleft = Convert.ToChar((m_WordBuf(i) And 255))
                    Dim cright As Char
                    cright = Convert.ToChar(((m_WordBuf(i) >> 8) And 255))
                    Dim sChar2 As String
                    If cleft <> Convert.ToChar(0) Then
                        sChar2 = String.Format("'{0:C}'", cleft)
                    Else
                        sChar2 = " "
                    End If
                    If cright <> Convert.ToChar(0) Then
                        sChar2 = sChar2 + String.Format("'{0:C}'", cright)
                    Else
                        sChar2 = sChar2 + " "
                    End If
                    anItem2.SubItems.Add(sChar2)
                    i = i + 1
                Loop
            Else
                If 2 = DataType Then
                    Dim faddresssteps As Integer
                    ' T advances by 1 and D by 2 (two data words per double word); every other
                    ' area advances by 4 bytes. Example: DB 5, start 0, count 2 gives "DB 5 DD0"
                    ' and "DB 5 DD2".
                    If m_DataArea = "T" Then
                        faddresssteps = 1
                    Else
                        If m_DataArea = "D" Then
                            faddresssteps = 2
                        Else
                            faddresssteps = 4
                        End If
                    End If
                    i = 0
                    Do While i < CInt(m_uCount)
                        Dim sAdr3 As String
                        sAdr3 = String.Format("{0}", m_uStartAt + i * faddresssteps)
                        '// First make a string from the address;
                        Dim anItem3 As ListViewItem
                        anItem3 = listData.Items.Add(sName + sAdr3)
                        ' Reals fill only the value column, in fixed-point notation; the hex and
                        ' ASCII columns stay empty.
                        anItem3.SubItems.Add(String.Format("{0:F}", m_DoubleBuf(i)))
                        i = i + 1
                    Loop
                Else
                    If 3 = DataType Then
                        Dim faddresssteps As Integer
                        If m_DataArea = "T" Then
                            faddresssteps = 1
                        Else
                            If m_DataArea = "D" Then
                                faddresssteps = 2
                            Else
                                faddresssteps = 4
                            End If
                        End If
                        i = 0
                        Do While i < CInt(m_uCount)
                            Dim sAdr4 As String
                            sAdr4 = String.Format("{0}", m_uStartAt + i * faddresssteps)
                            '// First make a string from the address;
                            Dim anItem4 As ListViewItem
                            anItem4 = listData.Items.Add(sName + sAdr4)
                            anItem4.SubItems.Add(String.Format("{0:D}", m_DWordBuf(i)))
                            anItem4.SubItems.Add(String.Format("0x{0:X8}", m_DWordBuf(i)))
                            Dim cleft1 As Char
                            ' The four bytes are listed from lowest to highest, with each zero
                            ' byte shown as a blank.
                            cleft1 = Convert.ToChar((m_DWordBuf(i) And 255))
                            Dim cleft_left As Char
                            cleft_left = Convert.ToChar(((m_DWordBuf(i) >> 8) And 255))
                            Dim cright_right As Char
                            cright_right = Convert.ToChar(((m_DWordBuf(i) >> 16) And 255))
                            Dim cright As Char
                            cright = Convert.ToChar(((m_DWordBuf(i) >> 24) And 255))
                            Dim sChar4 As String
                            If cleft1 <> Convert.ToChar(0) Then
                                sChar4 = String.Format("'{0:C}'", cleft1)
                            Else
                                sChar4 = " "
                            End If
                            If cleft_left <> Convert.ToChar(0) Then
                                sChar4 = sChar4 + String.Format("'{0:C}'", cleft_left)
                            Else
                                sChar4 = sChar4 + " "
                            End If
                            If cright_right <> Convert.ToChar(0) Then
                                sChar4 = sChar4 + String.Format("'{0:C}'", cright_right)
                            Else
                                sChar4 = sChar4 + " "
                            End If
                            If cright <> Convert.ToChar(0) Then
                                sChar4 = sChar4 + String.Format("'{0:C}'", cright)
                            Else
                                sChar4 = sChar4 + " "
                            End If
                            anItem4.SubItems.Add(sChar4)
                            i = i + 1
                        Loop
                    End If
                End If
            End If
        End If
LEndfunc:
        listData.EndUpdate()
    End Sub

    ''' <summary>
    ''' Keeps m_DataArea in step with the combo box and enables only the read buttons that apply to
    ''' the chosen area.
    ''' </summary>
    Private Sub cbDataArea_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDataArea.SelectedIndexChanged

        m_DataArea = m_DataAreas(cbDataArea.SelectedIndex)
        ' Everything is disabled first, so while no connection is open the early exit leaves all
        ' of these controls disabled.
        btnRdDW.Enabled = False
        DBNr.Enabled = False
        btnRdW.Enabled = False
        btnRdB.Enabled = False
        btnRdReal.Enabled = False
        If Not m_bOpened Then
            Exit Sub
        End If
        ' T allows only double-word reads and Z only word reads. D also enables the DB number
        ' field, and the remaining areas enable all four read buttons.
        If m_DataArea = "T" Then
            btnRdDW.Enabled = True
        Else
            If m_DataArea = "Z" Then
                btnRdW.Enabled = True
            Else
                If m_DataArea = "D" Then
                    DBNr.Enabled = True
                    btnRdDW.Enabled = True
                    btnRdW.Enabled = True
                    btnRdReal.Enabled = True
                Else
                    btnRdDW.Enabled = True
                    btnRdW.Enabled = True
                    btnRdB.Enabled = True
                    btnRdReal.Enabled = True
                End If
            End If
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Help.ShowHelp(Me, helpProvider.HelpNamespace)
    End Sub

    ''' <summary>
    ''' Switches between the two control sets: the read, close and input controls are enabled only
    ''' while connected, and the address field and Open button only while not connected.
    ''' </summary>
    Private Sub SetbOpened(ByVal bOpened As Boolean)
        btnRdW.Enabled = bOpened
        btnRdDW.Enabled = bOpened
        btnRdReal.Enabled = bOpened
        cbDataArea.Enabled = bOpened
        btnRdB.Enabled = bOpened
        btnClose.Enabled = bOpened
        DBNr.Enabled = bOpened
        Count.Enabled = bOpened
        Start.Enabled = bOpened
        m_bOpened = bOpened
        IPAddress.Enabled = Not bOpened
        btnOpen.Enabled = Not bOpened
    End Sub

    ''' <summary>
    ''' Reads reals into m_DoubleBuf and lists them with type code 2.
    ''' </summary>
    Private Sub btnRdReal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRdReal.Click
        If UpdateData(True) Then
            Status.Text = "Beschäftigt ... / busy ..."
            Status.Refresh()
            Cursor = Cursors.WaitCursor
            m_Err = Plc.Rd(m_DataArea, m_uDBNo, m_uStartAt, m_uCount, m_DoubleBuf)
            FillDataList(2)
            Cursor = Cursors.Default
        End If
        ShowStatus()
    End Sub

    ''' <summary>
    ''' Reads double words into m_DWordBuf and lists them with type code 3.
    ''' </summary>
    Private Sub btnRdDW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRdDW.Click
        If UpdateData(True) Then
            Status.Text = "Beschäftigt ... / busy ..."
            Status.Refresh()
            Cursor = Cursors.WaitCursor
            m_Err = Plc.Rd(m_DataArea, m_uDBNo, m_uStartAt, m_uCount, m_DWordBuf)
            FillDataList(3)
            Cursor = Cursors.Default
        End If
        ShowStatus()
    End Sub
End Class
