''' <summary>
''' Help on marking, one page per marker. The rolling calliper page starts hidden; callers hide
''' the pages that do not apply and may add to the fluid kick page before showing it, so the texts
''' are set here rather than on Load.
''' </summary>
Public Class dxfrmMarkingHelp

    ''' <summary>
    ''' The texts are set after InitializeComponent because the memo editors do not exist before
    ''' that call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' A double vbCrLf leaves a blank line between paragraphs. A doubled quote inside a literal
        ' shows as one quote mark around a mode name.
        meditDataStart.Text = "Choose the marking mode ""Pick Data Start"", then click the strip chart where the shot starts." & vbCrLf & vbCrLf &
            "SHIFT+Click puts the start on the first sample." & vbCrLf &
            "CTRL+Click moves the start back to where the auto-gained data crosses zero." & vbCrLf &
            "CTRL+SHIFT+Click puts the start on the loudest sample of the first quarter second." & vbCrLf & vbCrLf &
            "Detect Start marks it again: at the first sample, at the loudest noise within the start window, or at a fixed time." & vbCrLf & vbCrLf &
            "A click on the full chart centres the strip chart on that time. SHIFT+CTRL+ALT and holding the mouse button down " &
            "on the full chart shows a count based on the peaks. A right double click on it (marking mode None) changes the collar display filter."

        ' Each modifier line searches back for a zero crossing on a different trace: the raw
        ' signal, the auto-gained data or the SK-filtered trace. Any text a caller adds goes after
        ' the last sentence.
        meditPickFluidKick.Text = "Click the strip chart at the echo from the fluid level (in the shot viewer, choose the marking mode ""Pick Fluid Kick"" first)." & vbCrLf & vbCrLf &
            "RIGHT Click puts the kick halfway between the data start and the clicked point, and centres the view on it." & vbCrLf &
            "SHIFT+Click moves the kick back to the previous zero crossing of the raw signal." & vbCrLf &
            "CTRL+Click does the same on the auto-gained data." & vbCrLf &
            "CTRL+SHIFT+Click does the same on the SK-filtered trace." & vbCrLf & vbCrLf &
            "The return time runs from the data start to the fluid kick. Detect Kick marks the kick again with the SK-filter or the auto-gained method."

        ' The line continuations only join the expression. Words are kept apart by the trailing
        ' space inside each literal, so dropping that space runs two words together.
        meditTenSpacing.Text = "Choose the marking mode ""Pick Start of 10-Collar Spaces"" and click the strip chart at a collar. The mode moves on to " &
            """Pick End of 10-Collar Spaces"": the end follows the mouse until you click at the tenth collar after the start." & vbCrLf & vbCrLf &
            "CTRL+Click puts either end on the nearest peak." & vbCrLf & vbCrLf &
            "The ten spaces between the markers give the fixed calliper count. In the marking mode None, a double click on the strip chart " &
            "shows the counts up to that point."

        ' This page applies only once a ten-collar spacing exists, since the untethered mode moves
        ' that spacing.
        meditUntethered.Text = "Once a ten-collar spacing is marked, choose the marking mode ""Untethered"": each click moves the spacing to start at the " &
            "clicked point and keeps its width, so it can be laid over other collars." & vbCrLf & vbCrLf &
            "CTRL+Click puts the start on the nearest peak."

        ' This is the only page dxfrmRollingCount's help button leaves visible. It hides the other
        ' four pages before ShowDialog.
        meditRollingCallipers.Text = "Each row of the grid is one ten-collar spacing. The rolling calliper count counts the collars from the data start to the " &
            "fluid kick with the spacing that covers each part of the signal." & vbCrLf & vbCrLf &
            "SHIFT+Click moves the selected spacing to start at the clicked point and keeps its width." & vbCrLf &
            "CTRL+LEFT Click moves only its start, CTRL+RIGHT Click only its end." & vbCrLf &
            "Holding the keys while moving the mouse drags the markers. With ""Snap to Peaks"" an end goes to the nearest peak within the tolerance (in collars)." & vbCrLf & vbCrLf &
            "A double click on the strip chart shows the count up to that point. Add and Remove add or delete a spacing; the Clone buttons copy " &
            "the spacings of the previous, the next or another shot that has a rolling calliper count."
    End Sub

    ''' <summary>
    ''' Close reports OK and only hides the form, so the caller still has to Close and Dispose it,
    ''' as bbiHelp_ItemClick does.
    ''' </summary>
    Private Sub sbtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtnClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

End Class
