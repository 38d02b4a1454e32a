''' <summary>
''' Shows a random client code and accepts a starter code only if it equals a number derived from
''' that client code by reseeding VB's random generator. The load handler and the advanced text box
''' store that number in the shared field x, which Button1 compares against the typed value.
''' </summary>
Public Class frmOrder
    ''' <summary>
    ''' Counts button presses; from the fifth press the form shows ccc and closes.
    ''' </summary>
    Dim TestCounter As Byte
    Dim x As Integer

    Private Sub frmOrder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtClientCodeAdv.Visible = frmMain.conLicense_Stage = 2
        lblStarterAdvance.Visible = frmMain.conLicense_Stage = 2
        TestCounter = 0

        Randomize(Now.TimeOfDay.TotalSeconds)
        lblClientCode.Text = Int((Rnd() * 999999999).ToString)
        ' Rnd(-1) resets the generator so the following Randomize seed gives a repeatable
        ' sequence, making x depend only on the client code.
        Dim x1 As Double = Rnd(-1)

        Randomize(0.13958084852615438 * Val(lblClientCode.Text))

        x = CInt(Rnd() * 999999999)
        txtStarter.Text = ""

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TestCounter >= 4 Then
            MsgBox(ccc)
            Close()
        End If

        If x = Val(txtStarter.Text) And TestCounter < 4 Then
            ' On a match, a client code is built from frmMain.myIdInfo and saved before the stage
            ' changes to 1.
            Licenese_ManagerCode = modLicence.Create_Client_Code_20_Letters(frmMain.myIdInfo)
            modLicence.SaveClientDataOnRegistry_A_Settings()

            frmMain.conLicense_Stage = 1
            MsgBox("עברת בהצלחה לגירסת הפרמיום", vbOKCancel)
            Close()
        End If

        TestCounter += 1
    End Sub

    Private Sub txtClientCodeAdv_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtClientCodeAdv.KeyUp

    End Sub

    Private Sub txtClientCodeAdv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtClientCodeAdv.TextChanged
        Dim x1 As Double = Rnd(-1)
        ' Repeats the load-time derivation, so any code typed here displays the starter value
        ' Button1 would accept for it.
        Randomize(0.13958084852615438 * Val(txtClientCodeAdv.Text))
        x = CInt(Rnd() * 999999999)
        lblStarterAdvance.Text = (x)

    End Sub
End Class
