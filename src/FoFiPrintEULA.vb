Public Class FoFiPrintEULA

#Region " General Procedures "

    ''' <summary>
    ''' Offsets are taken from the outer Width and Height, which include border and title bar, not
    ''' the client area.
    ''' </summary>
    Private Sub SetScreenElementPositions()
        With Me
            .rtxEULA.Top = 15
            .rtxEULA.Left = 15
            .rtxEULA.Width = .Width - 40
            .rtxEULA.Height = .Height - 100
            .btnClose.Top = .Height - 70
            .btnClose.Left = .Width - 40 - .btnClose.Width
            .chkAgree.Top = btnClose.Top
            .chkAgree.Left = rtxEULA.Left
        End With
    End Sub

    Private Sub FoFiPrintEULA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Specify the text for the agree check box:
        With Me
            .chkAgree.Text = "I have read, understand and agree with the FENROVAN End User License Agreement"

            ' Load the RTF file into the Rich Text Box Control:
            .rtxEULA.LoadFile("eula.rtf")

            ' Set Screen Element Positions:
            SetScreenElementPositions()
        End With

    End Sub

    Private Sub FoFiPrintEULA_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        'The window form was resized, do the needful...
        SetScreenElementPositions()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' Save the EULA confirmation settings.
        ' If they have not checked it then save it as a 0 (false) value otherwise, save as a 1 (true) value.
        With Me
            ' Stored per user as the text "1" or "0", not as a Boolean.
            If .chkAgree.Checked Then
                SaveSetting("FENROVAN FoFiPrint", "Configuration", "EULAConfirmed", "1")
            Else
                SaveSetting("FENROVAN FoFiPrint", "Configuration", "EULAConfirmed", "0")
            End If
            .Close()
        End With

    End Sub

#End Region

End Class
