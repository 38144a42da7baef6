Public Class Form1Tests

    Private Shared Function Ctl(ByVal Form As Form, ByVal Name As String) As Control
        Return Form.Controls(Name)
    End Function

    <Fact>
    Public Sub StartsWithOnlyAddressOpenHelpAndEndUsable()
        Using Form As New VBNetS5LanLnkDemo.Form1()
            For Each Name As String In {"IPAddress", "Port", "btnOpen", "btnHelp", "btnEnd"}
                Assert.True(Ctl(Form, Name).Enabled, Name)
            Next
            For Each Name As String In {"btnClose", "btnRdB", "btnRdW", "btnRdDW", "btnRdReal", "cbDataArea", "DBNr", "Start", "Count"}
                Assert.False(Ctl(Form, Name).Enabled, Name)
            Next
            Dim List As ListView = CType(Ctl(Form, "listData"), ListView)
            Assert.Equal({"Adr / Addr", "Wert/Value(dec.)", "Wert/Value(hex)", "ASCII"},
                         List.Columns.Cast(Of ColumnHeader)().Select(Function(C) C.Text).ToArray())
        End Using
    End Sub
End Class
