Imports beWISE

Public Class KARL

#Region " Functions "

    Private Create As Functions = New FunctionsClass

    Private WithEvents MyCounter As var_INTEGER

    Private WithEvents TellHans As var_STRING

    Private Sub KARL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        PopulateToolStrip()
        MyCounter = Create.New_var_INTEGER("EdelweissFound")
        TellHans = Create.New_var_STRING("KARLtoHANS")

        ' TellHans_Changed is called directly here, so the speed buttons match whatever value
        ' TellHans already holds when the window opens.
        TellHans_Changed()

    End Sub

    Private Sub MyCounter_Changed() Handles MyCounter.Changed

        ' The "#####0" format always shows at least one digit and no group separators, so 0 shows
        ' as "0" and 1234 as "1234".
        LandevexLabel.Text = Format(MyCounter.Value, "#####0")

    End Sub

    Private Sub StartCounting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartCounting.Click

        TellHans.Value = "Start"

    End Sub

    Private Sub StopCounting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopCounting.Click

        ' The exact text "Stop" is what TellHans_Changed compares against, so the two spellings
        ' must stay identical.
        TellHans.Value = "Stop"

    End Sub

    Private Sub CountFaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CountFaster.Click

        TellHans.Value = "Faster"

    End Sub

    Private Sub SlowDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SlowDown.Click

        TellHans.Value = "Slower"

    End Sub

    Private Sub TellHans_Changed() Handles TellHans.Changed

        ' An empty value counts as stopped. "Start", "Faster", "Slower" or any other text enables
        ' both speed buttons.
        If TellHans.Value = "Stop" Or TellHans.Value = "" Then
            CountFaster.Enabled = False
            SlowDown.Enabled = False
        Else
            CountFaster.Enabled = True
            SlowDown.Enabled = True
        End If
    End Sub

#End Region

    Private Sub PopulateToolStrip()

        ToolStripStatusLabel1.Text = "Version " & My.Application.Info.Version.ToString & " "
        ToolStripStatusLabel3.Text = My.Application.Info.Copyright.ToString & " " & My.Application.Info.CompanyName.ToString & "   "

        ' Add Landevex link to ToolStrip
        ToolStripStatusLabel2.IsLink = True
        ToolStripStatusLabel2.LinkBehavior = LinkBehavior.AlwaysUnderline
        ' The click handler below reads this Tag as the address to open, so Tag must be set before
        ' the label can be clicked.
        ToolStripStatusLabel2.Tag = "http://www.landevex.com"
        ToolStripStatusLabel2.Text = "Go Landevex"

    End Sub

    Private Sub ToolStripStatusLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel2.Click

        Dim objToolStripLabel As ToolStripLabel = CType(sender, ToolStripLabel)
        ' If the sender is not a ToolStripLabel, the CType above throws.
        Process.Start("IEXPLORE.EXE", objToolStripLabel.Tag.ToString)
        objToolStripLabel.LinkVisited = True

    End Sub

End Class
