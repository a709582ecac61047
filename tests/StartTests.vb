''' <summary>
''' Checks that start-up makes the login form the main form, with btnlisansla hidden, and that the
''' date picker writes a picked date into the slip field its secim key names.
''' </summary>
Public Class StartTests
    Inherits FormTest

    <Fact>
    Public Sub TheStartOpensTheLoginForm()
        Dim app As New cylevia.My.MyApplication()
        ' OnCreateMainForm and MainForm are both non-public, so reflection reaches them; the
        ' assert then compares by instance with the shared frmtblgiris.
        GetType(cylevia.My.MyApplication).GetMethod("OnCreateMainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(app, Nothing)
        Dim main = GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(app)
        Assert.Same(Forms.frmtblgiris, main)
        Forms.frmtblgiris.Show()
        Assert.True(Forms.frmtblgiris.Visible)
        Assert.False(Forms.frmtblgiris.btnlisansla.Visible)
    End Sub

    <Fact>
    Public Sub TheDatePickerWritesTheDateIntoTheFieldItsKeyNames()
        Forms.frmhrkstokacilis.Show()
        Forms.frmtarihsaat.secim.Text = "stokacilisfistarihi"
        Forms.frmtarihsaat.Show()
        Forms.frmtarihsaat.dtp_dat_tarih.Value = New Date(2024, 3, 5)
        Assert.Equal("05.03.2024", Forms.frmhrkstokacilis.msk_dat_fistarihi.Text)
    End Sub
End Class
