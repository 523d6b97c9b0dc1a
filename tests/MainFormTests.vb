''' <summary>
''' Starts the main form without choosing a model, checks it is shown with five tabs, and checks
''' that CRC16 gives the expected two characters for a six-byte Modbus request.
''' </summary>
<Collection("Drive")>
Public Class MainFormTests

    <Fact>
    Public Sub MainFormStartsAndComputesModbusCrc()
        Dim strCrc As String = ""
        NewMain(False)
        Run(Sub()
                Assert.True(Main.Visible)
                Assert.Equal(5, Main.TabControl1.TabPages.Count)
                Main.CRC16(Chr(1) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(10), strCrc)
            End Sub)
        Assert.Equal(Chr(&HC5) & Chr(&HCD), strCrc)
    End Sub

End Class
