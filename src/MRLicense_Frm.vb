''' <summary>
''' Activation dialog: on load it shows this machine's device code, and the button passes the typed
''' code to MRLicense.Activate, closing the form only when the code is accepted.
''' </summary>
Public Class MRLicense_Frm

    Private Sub MRLicense_Frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LblDevice.Text = MRLicense.Device_Code()
    End Sub

    Private Sub BtnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnActivate.Click
        If MRLicense.Activate(TxtCode.Text) = True Then
            MsgBox("Software activated!!", MsgBoxStyle.Information, Me.Text)
            Me.Close()
        Else
            MsgBox("Wrong unlock code!!!", MsgBoxStyle.Critical, Me.Text)
        End If
    End Sub
End Class
