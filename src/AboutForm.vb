''' <summary>
''' An about window that fills its labels with localized text and places some of them in a row,
''' gives itself rounded corners, and paints a yellow-to-white gradient. Load starts DelayTimer,
''' whose single tick may set a fixed size and then starts FadeInTimer. CloseButton stops the
''' fade-in and starts FadeOutTimer, which closes the form when done. Both fades share tickCounter,
''' so the fade-out takes as many opacity steps as the fade-in applied.
''' </summary>
Public Class AboutForm
    ''' <summary>
    ''' Number of fade-in ticks taken so far; the fade-out counts it back down to zero.
    ''' </summary>
    Private tickCounter As Integer
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' 
    '''''''''''''''''''''''''''''''' Method: OnPaint
    ''''''''PURPOSE: Create a background colour gradient
    '''''''''INPUT: the system defaults
    ''''''OUTPUT: the system defaults
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ''Set background colour with gradient
        With e.Graphics
            ' The gradient runs horizontally from x=0 to the form's Width, yellow on the left to
            ' white on the right; Using disposes the brush once the fill is done.
            Using brush As New Drawing2D.LinearGradientBrush _
                (New Point(0, 0), New Point(Width, 0), _
                 Color.Yellow, Color.White)

                .FillRectangle(brush, ClientRectangle)
            End Using

        End With

    End Sub

    Private Sub AboutForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' 
        '''''''''''''''''''''''''' Method: AboutForm_Load 
        ''''''''PURPOSE: Form Load
        '''''''''INPUT: Nil
        ''''''OUTPUT: Nil
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' 
        '****************************************************
        'Adjust the scaling when required
        '****************************************************
        If PoolSettings.IsDirty = True Then
            ' When settings are dirty the form scales by font and sizes itself; DelayTimer then
            ' also skips the fixed size.
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            AutoSize = True
        End If

        ' UserPaint with double buffering lets OnPaint draw the whole background without flicker,
        ' and ResizeRedraw repaints all of it on resize so the gradient spans the new width.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or
                    ControlStyles.ResizeRedraw Or
                    ControlStyles.UserPaint Or
                    ControlStyles.DoubleBuffer,
                    True)

        ' The 80x80 arcs give 40-pixel rounded corners at top-left, bottom-right and bottom-left,
        ' while the 1x1 arc keeps the top-right corner square. The region uses Width and Height as
        ' they are during Load.
        Dim path As New Drawing2D.GraphicsPath
        path.StartFigure()
        path.AddArc(New Rectangle(0, 0, 80, 80), 180, 90)
        path.AddArc(New Rectangle(Width - 1, 0, 1, 1), -90, 90)
        path.AddArc(New Rectangle(Width - 80, Height - 80, 80, 80), 0, 90)
        path.AddArc(New Rectangle(0, Height - 80, 80, 80), 90, 90)
        path.CloseFigure()
        Region = New Region(path)

        ProductNameLabel.Text = Application.ProductName
        VersionLabel.Text = Utilities.GetLocalizedString("T0661", New Object() {"|1", Application.ProductVersion}) & PoolSettings.DefaultText
        LicenseNumberLabel.Text = Utilities.GetLocalizedString("T1130", New Object() {}) & PoolSettings.SpaceText & PoolSettings.LastLoadedFile
        If LicenseManager.IsInitialized Then
            ' Puts the picture one picture-width past the end of the version label: Left 10, Width
            ' 100 and a 16-pixel picture give Left 126.
            CheckedPicture.Left = VersionLabel.Left + VersionLabel.Width + 1 * CheckedPicture.Width
            CheckedPicture.Visible = True
        End If
        CompanyNameLabel.Text = Utilities.GetLocalizedString("T0662", New Object() {"|1", Application.CompanyName})
        TradeNamesLabel.Text = Utilities.GetLocalizedString("T0663", New Object() {}) & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0664", New Object() {})
        CopyProtectionLabel.Text = Utilities.GetLocalizedString("T0665", New Object() {}) & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0666", New Object() {})
        CopyrightLabel.Text = Utilities.GetLocalizedString("T0667", New Object() {})
        CopyrightSymbolLabel.Text = "©"
        CopyrightHolderLabel.Text = Utilities.GetLocalizedString("T0668", New Object() {})
        AllRightsReservedLabel.Text = Utilities.GetLocalizedString("T0669", New Object() {})
        ' Each label starts where the one before it ends, using the widths at this point, so these
        ' lines come after the texts are set.
        CopyrightSymbolLabel.Left = CopyrightLabel.Left + CopyrightLabel.Width
        CopyrightHolderLabel.Left = CopyrightSymbolLabel.Left + CopyrightSymbolLabel.Width
        AllRightsReservedLabel.Left = CopyrightHolderLabel.Left + CopyrightHolderLabel.Width

        ' The first step of the timer chain.
        DelayTimer.Enabled = True

    End Sub

    Private Sub FadeInTimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FadeInTimer.Tick
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' 
        '''''''''''''''''''''''''' Method: FadeInTimer_Tick 
        ''''''''PURPOSE: Timer
        '''''''''INPUT: Nil
        ''''''OUTPUT: Nil
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' 
        ''Increment the form until it is opaque
        tickCounter = tickCounter + 1

        ' Raises Opacity on ticks 1 to 39, adding 0.975 in all; tick 40 stops the timer and leaves
        ' tickCounter at 40.
        If tickCounter < 40 Then
            Me.Opacity = Me.Opacity + 0.025
        Else
            FadeInTimer.Enabled = False
        End If

    End Sub

    Private Sub CloseButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CloseButton.Click
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' 
        '''''''''''''''''''''''''' Method: CloseButton_Click 
        ''''''''PURPOSE: Picture box click
        '''''''''INPUT: Nil
        ''''''OUTPUT: Nil
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' 
        FadeInTimer.Enabled = False
        ' If pressed during the fade-in, say at tickCounter 10 after 9 steps, the fade-out removes
        ' exactly those 9 steps.
        FadeOutTimer.Enabled = True
    End Sub

    Private Sub FadeOutTimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FadeOutTimer.Tick
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' 
        '''''''''''''''''''''''''' Method: FadeOutTimer_Tick 
        ''''''''PURPOSE: Timer Tick
        '''''''''INPUT: Nil
        ''''''OUTPUT: Nil
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' 
        tickCounter = tickCounter - 1
        ''increment the form down until it is transparent
        If tickCounter > 0 Then
            Me.Opacity = Me.Opacity - 0.025
        Else
            FadeOutTimer.Enabled = False

            ' Reached when tickCounter falls to zero or below.
            Me.Close()
        End If

    End Sub

    Private Sub DelayTimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DelayTimer.Tick
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' 
        '''''''''''''''''''''''''' Method: DelayTimer_Tick 
        ''''''''PURPOSE: Reset the size and start fading the form in
        '''''''''INPUT: Nil
        ''''''OUTPUT: Nil
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' 
        DelayTimer.Enabled = False
        ' The timer was disabled first, so this runs once. The fixed 378x240 size applies only
        ' when settings are not dirty.
        If PoolSettings.IsDirty = False Then
            Me.Size = New Drawing.Size(378, 240)
        End If
        FadeInTimer.Enabled = True

    End Sub
End Class
