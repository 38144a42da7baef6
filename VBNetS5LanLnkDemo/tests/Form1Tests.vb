Imports System.IO
Imports S5LanLnk

''' <summary>
''' IClassFixture makes xUnit build one Controller before the first test of this class and dispose
''' it after the last one, so every test here talks to the same controller process on the same port.
''' </summary>
Public Class Form1Tests
    Implements IClassFixture(Of Controller)

    Private ReadOnly Port As UInt32

    ''' <summary>
    ''' xUnit creates a new Form1Tests for each test but hands each one the shared fixture, so only
    ''' the port number is copied out of it.
    ''' </summary>
    Public Sub New(ByVal Plc As Controller)
        Port = Plc.Port
    End Sub

    ''' <summary>
    ''' The string indexer searches only the form's direct child controls and returns Nothing for an
    ''' unknown name, so a misspelt name fails later in the caller's cast or property access.
    ''' </summary>
    Private Shared Function Ctl(ByVal Form As Form, ByVal Name As String) As Control
        Return Form.Controls(Name)
    End Function

    Private Shared Sub Click(ByVal Form As Form, ByVal Name As String)
        ' PerformClick raises Click only when the button can be selected, which needs it visible
        ' and enabled, so clicks do nothing on a form that was never shown.
        CType(Ctl(Form, Name), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' Shows Form1 as the program creates it, opens it on the stand-in, runs Job, then closes the
    ''' connection again: the demo takes only handle 0 as an open connection.
    ''' </summary>
    Private Sub WithOpenForm(ByVal Job As Action(Of Form))
        Using Form As New VBNetS5LanLnkDemo.Form1()
            ' Show is needed before the clicks below; without it PerformClick would not reach the
            ' open and close handlers.
            Form.Show()
            Ctl(Form, "IPAddress").Text = "127.0.0.1"
            Ctl(Form, "Port").Text = Port.ToString()
            Click(Form, "btnOpen")
            Try
                ' A LightGreen status box is the sign that the open succeeded; this check sits
                ' inside the Try so a failed open still reaches the closing click.
                Assert.Equal(Color.LightGreen, Ctl(Form, "Status").BackColor)
                Job(Form)
            Finally
                ' Runs even when Job or an assertion throws, so the next test never finds the
                ' connection left open.
                Click(Form, "btnClose")
            End Try
        End Using
    End Sub

    ''' <summary>Selects the area, types start, count and block, clicks Button and returns the list's rows.</summary>
    Private Shared Function Read(ByVal Form As Form, ByVal Area As Integer, ByVal DBNr As String, ByVal Start As String,
                                 ByVal Count As String, ByVal Button As String) As String()
        ' Area is the combo's index, not a data-area code; setting it runs the selection handler
        ' that enables the matching read buttons.
        CType(Ctl(Form, "cbDataArea"), ComboBox).SelectedIndex = Area
        Ctl(Form, "DBNr").Text = DBNr
        Ctl(Form, "Start").Text = Start
        Ctl(Form, "Count").Text = Count
        Click(Form, Button)
        Assert.Equal(Color.LightGreen, Ctl(Form, "Status").BackColor)
        ' Each row becomes its subitem texts joined by "|", address column first, e.g.
        ' "EB0|65|0x41|'A'" for the byte 0x41 at input address 0.
        Return CType(Ctl(Form, "listData"), ListView).Items.Cast(Of ListViewItem)().Select(
            Function(Item) String.Join("|", Item.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(S) S.Text))).ToArray()
    End Function

    ''' <summary>Writes into the stand-in through S5Lan, on a connection of its own that it closes again.</summary>
    Private Sub Put(ByVal Write As Func(Of S5Lan, Integer))
        Dim Plc As New S5Lan()
        ' Open only has to return a non-negative result; the write delegate after it must return
        ' exactly 0.
        Assert.True(Plc.Open("127.0.0.1", Port, 2000, 2000, 2000) >= 0)
        Assert.Equal(0, Write(Plc))
        Plc.Close()
    End Sub

    ''' <summary>
    ''' The control's name is the assertion message, so a failure reports which control had the
    ''' wrong state.
    ''' </summary>
    Private Shared Sub AssertEnabled(ByVal Form As Form, ByVal Enabled As Boolean, ByVal ParamArray Names As String())
        For Each Name As String In Names
            Assert.True(Enabled = Ctl(Form, Name).Enabled, Name)
        Next
    End Sub

    <Fact>
    Public Sub StartsWithOnlyAddressOpenHelpAndEndUsable()
        ' No Show here: enabled states and column headers are read straight from the form as
        ' constructed.
        Using Form As New VBNetS5LanLnkDemo.Form1()
            AssertEnabled(Form, True, "IPAddress", "Port", "btnOpen", "btnHelp", "btnEnd")
            AssertEnabled(Form, False, "btnClose", "btnRdB", "btnRdW", "btnRdDW", "btnRdReal", "cbDataArea", "DBNr", "Start", "Count")
            Dim List As ListView = CType(Ctl(Form, "listData"), ListView)
            Assert.Equal({"Adr / Addr", "Wert/Value(dec.)", "Wert/Value(hex)", "ASCII"},
                         List.Columns.Cast(Of ColumnHeader)().Select(Function(C) C.Text).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub OpenUnlocksAndCloseLocksTheReadControls()
        WithOpenForm(
            Sub(Form)
                ' DBNr stays out of both lists because its state depends on the chosen area, which
                ' the next test covers.
                AssertEnabled(Form, True, "btnClose", "btnRdB", "btnRdW", "btnRdDW", "btnRdReal", "cbDataArea", "Start", "Count")
                AssertEnabled(Form, False, "IPAddress", "btnOpen")
                Click(Form, "btnClose")
                AssertEnabled(Form, True, "IPAddress", "btnOpen")
                AssertEnabled(Form, False, "btnClose", "btnRdB", "btnRdW", "btnRdDW", "btnRdReal", "cbDataArea", "DBNr", "Start", "Count")
            End Sub)
    End Sub

    <Fact>
    Public Sub EachDataAreaEnablesItsButtons()
        WithOpenForm(
            Sub(Form)
                Dim Combo As ComboBox = CType(Ctl(Form, "cbDataArea"), ComboBox)
                Dim All As String() = {"btnRdB", "btnRdW", "btnRdDW", "btnRdReal", "DBNr"}
                ' Row i holds what must be enabled for combo index i; e.g. index 3 enables btnRdW,
                ' btnRdDW, btnRdReal and DBNr but disables btnRdB, index 5 allows only btnRdDW.
                Dim Allowed As String()() = {
                    New String() {"btnRdB", "btnRdW", "btnRdDW", "btnRdReal"},
                    New String() {"btnRdB", "btnRdW", "btnRdDW", "btnRdReal"},
                    New String() {"btnRdB", "btnRdW", "btnRdDW", "btnRdReal"},
                    New String() {"btnRdW", "btnRdDW", "btnRdReal", "DBNr"},
                    New String() {"btnRdB", "btnRdW", "btnRdDW", "btnRdReal"},
                    New String() {"btnRdDW"},
                    New String() {"btnRdW"}}
                ' The handler runs on a change only, so the first area comes last.
                For Each Area As Integer In {1, 2, 3, 4, 5, 6, 0}
                    Combo.SelectedIndex = Area
                    AssertEnabled(Form, True, Allowed(Area))
                    AssertEnabled(Form, False, All.Except(Allowed(Area)).ToArray())
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub RdBListsInputBytes()
        Put(Function(Plc) Plc.Wr(S5Lan.DA.Eingang, 0, 0, 3, New Byte() {&H41, 0, &H7E}))
        WithOpenForm(
            Sub(Form)
                Assert.Equal({"EB0|65|0x41|'A'", "EB1|0|0x00| ", "EB2|126|0x7E|'~'"}, Read(Form, 0, "1", "0", "3", "btnRdB"))
            End Sub)
    End Sub

    <Fact>
    Public Sub RdWListsInputWordsByTwos()
        Put(Function(Plc) Plc.Wr(S5Lan.DA.Eingang, 0, 4, 2, New UInt16() {&H4142, &H31}))
        WithOpenForm(
            Sub(Form)
                ' Word 0x4142 lists as 16706 and its ASCII column shows 'B' before 'A'; the second
                ' word sits at address 6 because word addresses step by two.
                Assert.Equal({"EW4|16706|0x4142|'B''A'", "EW6|49|0x0031|'1' "}, Read(Form, 0, "1", "4", "2", "btnRdW"))
            End Sub)
    End Sub

    <Fact>
    Public Sub RdDWListsBlockDoubleWordsByTwosAndTimersByOnes()
        Put(Function(Plc) Plc.Wr(S5Lan.DA.DB, 1, 0, 2, New UInt32() {&H41424344UI, &H31}))
        Put(Function(Plc) Plc.Wr(S5Lan.DA.Timer, 0, 0, 2, New UInt16() {&H31, &H4142}))
        WithOpenForm(
            Sub(Form)
                ' Data block 1 double words step by two (DD0, DD2), with four characters in the
                ' ASCII column.
                Assert.Equal({"DB 1 DD0|1094861636|0x41424344|'D''C''B''A'", "DB 1 DD2|49|0x00000031|'1'   "},
                             Read(Form, 3, "1", "0", "2", "btnRdDW"))
                ' Timers step by one (T 0, T 1), yet each is shown with eight hex digits like a
                ' double word.
                Assert.Equal({"T 0|49|0x00000031|'1'   ", "T 1|16706|0x00004142|'B''A'  "},
                             Read(Form, 5, "1", "0", "2", "btnRdDW"))
            End Sub)
    End Sub

    <Fact>
    Public Sub RdRealListsBlockReals()
        Put(Function(Plc) Plc.Wr(S5Lan.DA.DB, 2, 0, 2, New Double() {1.5, -2.25}))
        WithOpenForm(
            Sub(Form)
                ' The expected text comes from String.Format with the current culture, so no
                ' decimal separator is hard-coded; reals list only address and value.
                Assert.Equal({"DB 2 DD0|" & String.Format("{0:F}", 1.5), "DB 2 DD2|" & String.Format("{0:F}", -2.25)},
                             Read(Form, 3, "2", "0", "2", "btnRdReal"))
            End Sub)
    End Sub

    <Fact>
    Public Sub HelpFileShipsNextToTheProgram()
        Dim Chm As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "s5lanlnk.chm")
        ' A compiled help file starts with the ASCII bytes "ITSF"; ReadAllBytes throws if the file
        ' is missing next to the test binaries.
        Assert.Equal("ITSF", Text.Encoding.ASCII.GetString(File.ReadAllBytes(Chm), 0, 4))
    End Sub

    <Fact>
    Public Sub EndClosesTheForm()
        Using Form As New VBNetS5LanLnkDemo.Form1()
            Form.Show()
            Click(Form, "btnEnd")
            ' btnEnd must dispose the form; the Using then disposes it again, which Dispose
            ' tolerates.
            Assert.True(Form.IsDisposed)
        End Using
    End Sub
End Class
