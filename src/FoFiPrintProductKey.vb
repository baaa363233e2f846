Public Class FoFiPrintProductKey

#Region " General Procedures "

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim ProductKey As String

        ProductKey = txtProductKey.Text
        ' An empty box leaves any stored key untouched rather than clearing it.
        If txtProductKey.Text <> "" Then
            SaveSetting("FENROVAN FoFiPrint", "Configuration", "ProductKey", ProductKey)
        End If

        ' Close the form.
        Me.Close()
    End Sub

    ' Allow only 20 characters to be entered into the product key text box.
    Private Sub txtProductKey_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProductKey.TextChanged
        ' Setting Text raises TextChanged again; the second pass sees 20 characters and stops.
        ' Longer pasted keys are cut, not rejected.
        If txtProductKey.Text.Length > 20 Then
            txtProductKey.Text = txtProductKey.Text.ToString().Substring(0, 20)
        End If
    End Sub

    Private Sub FoFiPrintProductKey_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Load the saved product key from the application registry settings
        txtProductKey.Text = GetSetting("FENROVAN FoFiPrint", "Configuration", "ProductKey", "")
    End Sub

#End Region

End Class
