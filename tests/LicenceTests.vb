''' <summary>
''' The program's licence stages stay in force: a wrong manager code or order starter leaves the
''' free stage.
''' </summary>
Public Class LicenceTests

    Private Shared Sub Click(B As Button)
        ' OnClick is protected, so reflection raises Click directly; PerformClick does nothing on
        ' a button that cannot be selected, as on a form never shown.
        GetType(Button).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(B, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub AWrongManagerCodeOrStarterLeavesTheFreeStage()
        Ui.Run(Sub()
                   Dim F = Ui.Main()
                   F.conLicense_Stage = 0
                   Dim Options = SelroTra.My.MyProject.Forms.frmOptions
                   ' The serial is the machine's own, so only the manager code is wrong.
                   Options.txtSerialCode.Text = F.MyIdInfo
                   Options.txtManagerCode.Text = "ABCDEFGHIJKLMNOPQRST"
                   Click(Options.btnActivate)
                   Assert.Equal(0, F.conLicense_Stage)
                   Dim Order = SelroTra.My.MyProject.Forms.frmOrder
                   Order.Show()
                   Ui.Pump()
                   ' A starter of -1 is rejected, so the stage stays at 0.
                   Order.txtStarter.Text = "-1"
                   Click(Order.Button1)
                   Order.Close()
                   Assert.Equal(0, F.conLicense_Stage)
               End Sub)
    End Sub
End Class
