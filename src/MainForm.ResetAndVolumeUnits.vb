' Resets the form and the shared customer records to a blank starting state, finds the lowest free
' customer id and profile number, sets the unit-dependent ranges and labels, and checks a pool
' entry. ResetForm rebuilds PoolSettings.ActiveCustomer and SelectedCustomer with fixed-size empty
' arrays and copies defaults from SecondaryProfile. It then seeds CustomerProfiles(1) with number
' 1 and today's date and sets both PoolCount values to 1. GetNextCustomerId reads records from
' file number 7, and GetNextProfileNumber scans CustomerProfiles up to ActiveCustomer.PoolCount -
' 1. SetupVolumeUnits fills the public band arrays and caps from Volume_Main for other code to
' read.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Definitions Declarations"
    ''' <summary>
    ''' Filled by SetupVolumeUnits at indices 1 (lower band) and 2 (upper band); index 0 is never
    ''' set. The upper bound of band 1 equals the lower bound of band 2.
    ''' </summary>
    Public Minimums() As Integer
    Public Maximums() As Integer
    ''' <summary>
    ''' For Volume_Main 4 and 3 these Integers receive a quotient of a reading or factor, so a
    ''' fractional result is rounded on assignment.
    ''' </summary>
    Public TotalCap, LowerPercentLimit As Integer
    Public RateMinimums(), RateMaximums() As Integer
    ''' <summary>
    ''' Per-hour counterparts of the totals above; for Volume_Main 4 and 3 they scale inversely with
    ''' Chlorine or DensityFactor.
    ''' </summary>
    Public RateCap, RateStep As Single

    ''' <summary>
    ''' Returns the form and both customer records to an empty state and creates profile 1; ends
    ''' with PoolCount 1, which GetNextProfileNumber relies on.
    ''' </summary>
    Public Sub ResetForm()
        Dim ctl As Control
        Dim i As Integer

        ' Me.Controls lists only direct children, so only top-level controls whose names start
        ' with "txt" or "cbo" are cleared here. Mid on a name shorter than three characters
        ' returns the whole name rather than failing.
        For Each ctl In Me.Controls
            If Mid(ctl.Name.ToString, 1, 3) = "txt" Then
                ctl.Text = ""
            End If
            If Mid(ctl.Name.ToString, 1, 3) = "cbo" Then
                ctl.Text = ""
            End If
        Next

        SelectionComboBox.SelectedIndex = 0

        ' Fresh records replace the old ones. ReDim x(5) gives six slots (0 to 5) and ReDim x(3)
        ' gives four, which matches the loop bounds at 70 and 89; change them together.
        PoolSettings.ActiveCustomer = New PoolSettings.CustomerRecord
        PoolSettings.SelectedCustomer = New PoolSettings.CustomerRecord

        ReDim PoolSettings.ActiveCustomer.Tags(5)
        ReDim PoolSettings.ActiveCustomer.Emails(5)
        ReDim PoolSettings.ActiveCustomer.Addresses(5)
        ReDim PoolSettings.ActiveCustomer.Phones(5)
        ReDim PoolSettings.ActiveCustomer.Pools(5)
        ReDim PoolSettings.ActiveCustomer.Services(5)
        ReDim PoolSettings.ActiveCustomer.Contacts(5)
        ReDim PoolSettings.ActiveCustomer.Invoices(5)
        ReDim PoolSettings.ActiveCustomer.Payments(3)
        ReDim PoolSettings.ActiveCustomer.Receipts(3)

        ReDim PoolSettings.SelectedCustomer.Tags(5)
        ReDim PoolSettings.SelectedCustomer.Emails(5)
        ReDim PoolSettings.SelectedCustomer.Addresses(5)
        ReDim PoolSettings.SelectedCustomer.Phones(5)
        ReDim PoolSettings.SelectedCustomer.Pools(5)
        ReDim PoolSettings.SelectedCustomer.Services(5)
        ReDim PoolSettings.SelectedCustomer.Contacts(5)
        ReDim PoolSettings.SelectedCustomer.Invoices(5)
        ReDim PoolSettings.SelectedCustomer.Payments(3)
        ReDim PoolSettings.SelectedCustomer.Receipts(3)

        ' In VB string comparison Nothing equals "", so an unset SecondaryProfile value takes the
        ' Else branch and stores "".
        If PoolSettings.SecondaryProfile.Material <> "" Then
            PoolSettings.SelectedCustomer.Company2 = PoolSettings.SecondaryProfile.Material
        Else
            PoolSettings.SelectedCustomer.Company2 = ""
        End If

        If PoolSettings.SecondaryProfile.Finish <> "" Then
            PoolSettings.SelectedCustomer.Contact = PoolSettings.SecondaryProfile.Finish
        Else
            PoolSettings.SelectedCustomer.Contact = ""
        End If

        If PoolSettings.SecondaryProfile.SurfaceNote <> "" Then
            PoolSettings.SelectedCustomer.Notes = PoolSettings.SecondaryProfile.SurfaceNote
        Else
            PoolSettings.SelectedCustomer.Notes = ""
        End If

        ' ReDim leaves String slots as Nothing; this loop makes each of the six slots an empty
        ' string.
        For i = 0 To 5
            PoolSettings.ActiveCustomer.Tags(i) = ""
            PoolSettings.ActiveCustomer.Emails(i) = ""
            PoolSettings.ActiveCustomer.Addresses(i) = ""
            PoolSettings.ActiveCustomer.Phones(i) = ""
            PoolSettings.ActiveCustomer.Pools(i) = ""
            PoolSettings.ActiveCustomer.Services(i) = ""
            PoolSettings.ActiveCustomer.Contacts(i) = ""
            PoolSettings.ActiveCustomer.Invoices(i) = ""
            PoolSettings.SelectedCustomer.Tags(i) = ""
            PoolSettings.SelectedCustomer.Emails(i) = ""
            PoolSettings.SelectedCustomer.Addresses(i) = ""
            PoolSettings.SelectedCustomer.Phones(i) = ""
            PoolSettings.SelectedCustomer.Pools(i) = ""
            PoolSettings.SelectedCustomer.Services(i) = ""
            PoolSettings.SelectedCustomer.Contacts(i) = ""
            PoolSettings.SelectedCustomer.Invoices(i) = ""
        Next

        For i = 0 To 3
            PoolSettings.ActiveCustomer.Payments(i) = ""
            PoolSettings.ActiveCustomer.Receipts(i) = ""
            PoolSettings.SelectedCustomer.Payments(i) = ""
            PoolSettings.SelectedCustomer.Receipts(i) = ""
        Next

        ' Setting a NumericUpDown Value outside its Minimum..Maximum throws
        ' ArgumentOutOfRangeException, so each of these controls must allow 1.
        FirstTextBox.Text = ""
        SecondTextBox.Text = ""
        FirstNumericUpDown2.Value = 1
        SixteenthTextBox.Text = ""
        SixthTextBox.Text = ""
        FirstNumericUpDown.Value = 1
        SeventeenthTextBox.Text = ""
        SeventhTextBox.Text = ""
        SecondNumericUpDown.Value = 1
        EighteenthTextBox.Text = ""
        FourteenthTextBox.Text = ""
        ThirdNumericUpDown.Value = 1
        NineteenthTextBox.Text = ""
        FifteenthTextBox.Text = ""
        FourthNumericUpDown.Value = 1
        ' Today's date with a midnight time, written as text in the current culture's format.
        SecondInputBox.Text = CStr(DateTime.Now.Date)

        ' Unlike the record copy above, Trim makes a whitespace-only value count as empty, and the
        ' text box is left unchanged in that case.
        If Trim(PoolSettings.SecondaryProfile.Material) <> "" Then
            TenthTextBox.Text = PoolSettings.SecondaryProfile.Material
        End If
        If Trim(PoolSettings.SecondaryProfile.Finish) <> "" Then
            EleventhTextBox.Text = PoolSettings.SecondaryProfile.Finish
        End If
        If Trim(PoolSettings.SecondaryProfile.SurfaceNote) <> "" Then
            TwelfthTextBox.Text = PoolSettings.SecondaryProfile.SurfaceNote
        End If

        UpdateHighlightColors()

        ' Value drops to 1 before Maximum drops to 1, so Value never sits above the new maximum.
        SecondNumericUpDown2.Value = 1
        SecondNumericUpDown2.Maximum = 1

        SelectionComboBox.SelectedIndex = 1
        SelectionComboBox.SelectedIndex = 0
        ' Index -1 leaves each combo box with no selection.
        FirstComboBox.SelectedIndex = -1
        SecondComboBox.SelectedIndex = -1
        ThirdComboBox.SelectedIndex = -1
        FourthComboBox.SelectedIndex = -1
        FifthComboBox.SelectedIndex = -1
        SixthComboBox.SelectedIndex = -1
        SeventhComboBox.SelectedIndex = -1
        EighthComboBox.SelectedIndex = -1
        NinthComboBox.SelectedIndex = -1

        ThirdTextBox2.Text = ""
        FourthTextBox.Text = ""
        FifthTextBox.Text = ""

        PoolSettings.CustomerProfiles = Nothing
        PoolSettings.BackupProfiles = Nothing
        ' ReDim without Preserve creates new two-slot arrays (0 and 1); the profile code uses
        ' index 1 upward, so profile 1 lives at index 1.
        ReDim PoolSettings.CustomerProfiles(1)
        ReDim PoolSettings.BackupProfiles(1)

        ' PoolCount 1 makes GetNextProfileNumber scan no profiles.
        PoolSettings.ActiveCustomer.PoolCount = 1
        PoolSettings.SelectedCustomer.PoolCount = 1
        ' State2 takes the text of the first SelectionComboBox item.
        PoolSettings.SelectedCustomer.State2 = CStr(SelectionComboBox.Items(0))

        ' The date passes through ValueTextBox and back with CDate, so Created is the displayed
        ' text parsed in the current culture.
        ValueTextBox.Text = CStr(DateTime.Now.Date)
        PoolSettings.CustomerProfiles(1).Created = CDate(ValueTextBox.Text)
        ' Profile 1 gets number 1 through NoteTextBox the same way, and the label at 158 shows
        ' PoolCount, which is 1 here.
        NoteTextBox.Text = "1"
        PoolSettings.CustomerProfiles(1).Number = CInt(NoteTextBox.Text)
        TwentyFourthLabel.Text = CStr(PoolSettings.ActiveCustomer.PoolCount)
    End Sub

    ''' <summary>
    ''' Returns the lowest id from 1 to 9999 that matches no collected id, or 10000 if all of them
    ''' match. It first collects ids from the file, then tests candidates in ascending order against
    ''' every collected slot.
    ''' </summary>
    Private Function GetNextCustomerId()
        ' Slots 0 to CustomerCount; slot 0 stays 0 and is never compared.
        Dim usedIds(PoolSettings.CurrentCounters.CustomerCount) As Integer
        Dim id, index As Integer

        Dim record As New PoolSettings.CustomerRecord
        For id = 1 To PoolSettings.CurrentCounters.CustomerCount
            ' Reads record number id from file number 7, which must already be open for record
            ' access with CustomerRecord-sized records.
            FileGet(7, record, id)

            ' Only records whose IsActive is False contribute their CustomerId. A 0 stored for the
            ' others can never match a candidate, because candidates start at 1.
            If record.IsActive = False Then
                usedIds(id) = record.CustomerId
            Else
                usedIds(id) = 0
            End If
        Next

        ' Example: CustomerCount 3 with ids 1, 2, 4. Candidates 1 and 2 exit the inner loop early
        ' with index 1 and 2. Candidate 3 runs the full scan, so index becomes 4 and 3 is
        ' returned.
        For id = 1 To 9999
            For index = 1 To PoolSettings.CurrentCounters.CustomerCount
                If id = usedIds(index) Then
                    Exit For
                End If
            Next

            ' A completed For leaves its counter at end + 1, so index equals CustomerCount + 1
            ' only when no slot matched. With CustomerCount 0 the inner loop does not run, index
            ' is 1, and the result is 1.
            If index = PoolSettings.CurrentCounters.CustomerCount + 1 Then
                Exit For
            End If
        Next

        ' If all 9999 candidates match, the outer loop ends with id 10000.
        Return id
    End Function

    ''' <summary>
    ''' Returns the lowest number from 1 to 99 that no profile among CustomerProfiles(1) to
    ''' (PoolCount - 1) uses. It checks only ActiveCustomer.PoolCount, not SelectedCustomer's.
    ''' </summary>
    Private Function GetNextProfileNumber()
        Dim number As Integer

        For number = 1 To 99
            Dim index As Integer

            ' CustomerProfiles must reach at least index PoolCount - 1.
            For index = 1 To PoolSettings.ActiveCustomer.PoolCount - 1
                If number = PoolSettings.CustomerProfiles(index).Number Then
                    Exit For
                End If
            Next

            ' Index equals PoolCount only after a full scan of profiles 1 to PoolCount - 1 with no
            ' match. PoolCount 1 scans nothing and returns 1. Numbers 1 and 3 with PoolCount 3 give 2.
            ' If 1 to 99 are all taken the result is 100.
            If index = PoolSettings.ActiveCustomer.PoolCount Then
                Exit For
            End If
        Next
        Return number
    End Function

    ''' <summary>
    ''' Sets unit labels from ChemicalFormulas, indexed by Volume_Main and Volume_Second, and
    ''' configures two value bands and two rate bands with their scroll bars and option texts for
    ''' Volume_Main 1 to 4.
    ''' </summary>
    Public Sub SetupVolumeUnits()
        TwentySecondLabel.Text = PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
        TwentyThirdLabel.Text = PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Second)

        If PoolSettings.SecondaryProfile.MainParameters.Volume_Second = 0 Then
            NineteenthLabel2.Visible = False
        Else
            NineteenthLabel2.Visible = True
        End If

        TwentyFifthLabel.Text = PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main) & " / h"

        If PoolSettings.SecondaryProfile.MainParameters.Volume_Second = 0 Then
            TwentySixthLabel.Text = ""
            TwentiethLabel.Visible = False
        Else
            TwentySixthLabel.Text = PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Second) & " / h"
            TwentiethLabel.Visible = True
        End If

        ' ReDim clears previous bands on each call. For a Volume_Main outside 1 to 4 the arrays
        ' stay all zero, while the caps, scroll bars and texts keep their earlier values.
        ReDim Minimums(2)
        ReDim Maximums(2)
        ReDim RateMaximums(2)
        ReDim RateMinimums(2)

        ' Unit 1: value bands 5,000 to 150,000 and 150,000 to 5,000,000, with rate bands 1,000 to
        ' 50,000 and 50,000 to 1,500,000.
        If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 1 Then
            TotalCap = 10000000
            LowerPercentLimit = 4000
            Minimums(1) = 5000
            Maximums(1) = 150000
            Minimums(2) = 150000
            Maximums(2) = 5000000

            ' User scrolling reaches only Maximum - LargeChange + 1, so the padding extends the
            ' reachable end. PageScrollBar: 5,024,999 - 25,000 + 1 = 5,000,000. ValueScrollBar2:
            ' 151,000 - 1,000 + 1 = 150,001.
            ValueScrollBar2.Minimum = Minimums(1)
            ValueScrollBar2.Maximum = Maximums(1) + 1000
            ValueScrollBar2.SmallChange = 100
            ValueScrollBar2.LargeChange = 1000
            ' Value is set after Minimum and Maximum, so it falls in the new range. A Value
            ' outside the range throws ArgumentOutOfRangeException; 150,100 lies within 150,000 to
            ' 5,024,999.
            ValueScrollBar2.Value = 5000
            PageScrollBar.Minimum = Minimums(2)
            PageScrollBar.Maximum = Maximums(2) + 24999
            PageScrollBar.SmallChange = 5000
            PageScrollBar.LargeChange = 25000
            PageScrollBar.Value = 150100
            ValueScrollBar2.Visible = True

            ' The lower value band starts selected, and its typed value in FourthTextBox is
            ' cleared.
            FirstRadioButton.Checked = True
            FourthTextBox.Text = ""
            ' Builds, for example, "5,000" + SpaceText + the localized T0604 text + SpaceText +
            ' "150,000" + " " + the unit text.
            FirstRadioButton.Text = Format(Minimums(1), "#,##0") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0604", New Object() {}) & PoolSettings.SpaceText & Format(Maximums(1), "#,##0") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
            SecondRadioButton.Text = Format(Minimums(2), "#,##0") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0604", New Object() {}) & PoolSettings.SpaceText & Format(Maximums(2), "#,##0") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)

            RateCap = 2000000
            RateStep = 500

            RateMinimums(1) = 1000
            RateMaximums(1) = 50000
            RateMinimums(2) = 50000
            RateMaximums(2) = 1500000

            ValueScrollBar.Minimum = RateMinimums(1)
            ValueScrollBar.Maximum = RateMaximums(1) + 5000
            ValueScrollBar.SmallChange = 500
            ValueScrollBar.LargeChange = 5000
            ValueScrollBar.Value = 1000
            DetailScrollBar.Minimum = RateMinimums(2)
            ' Reachable end: 1,504,999 - 5,000 + 1 = 1,500,000, which equals RateMaximums(2).
            DetailScrollBar.Maximum = RateMaximums(2) + 4999
            DetailScrollBar.SmallChange = 1000
            DetailScrollBar.LargeChange = 5000
            DetailScrollBar.Value = 50100
            ValueScrollBar.Visible = True

            SecondOptionButton.Checked = True
            FifthTextBox.Text = ""
            SecondOptionButton.Text = Format(RateMinimums(1), "#,##0") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0604", New Object() {}) & PoolSettings.SpaceText & Format(RateMaximums(1), "#,##0") & " " &
                      PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main) & " / h"
            FirstOptionButton.Text = Format(RateMinimums(2), "#,##0") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0604", New Object() {}) & PoolSettings.SpaceText & Format(RateMaximums(2), "#,##0") & " " &
                      PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main) & " / h"
        ElseIf PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 2 Then
            TotalCap = 1000000
            LowerPercentLimit = 400

            Minimums(1) = 500
            Maximums(1) = 15000
            Minimums(2) = 15000
            Maximums(2) = 500000

            ValueScrollBar2.Minimum = Minimums(1)
            ValueScrollBar2.Maximum = Maximums(1) + 500
            ValueScrollBar2.SmallChange = 100
            ValueScrollBar2.LargeChange = 500
            ValueScrollBar2.Value = 500
            PageScrollBar.Minimum = Minimums(2)
            PageScrollBar.Maximum = Maximums(2) + 2499
            PageScrollBar.SmallChange = 500
            PageScrollBar.LargeChange = 2500
            PageScrollBar.Value = 15100
            ValueScrollBar2.Visible = True

            FirstRadioButton.Checked = True
            FourthTextBox.Text = ""
            FirstRadioButton.Text = Format(Minimums(1) / 100, "#,##0") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0604", New Object() {}) & PoolSettings.SpaceText & Format(Maximums(1) / 100, "#,##0") & " " &
                      PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
            SecondRadioButton.Text = Format(Minimums(2) / 100, "#,##0") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0604", New Object() {}) & PoolSettings.SpaceText & Format(Maximums(2) / 100, "#,##0") & " " &
                      PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)

            RateCap = 200000
            RateStep = 50

            RateMinimums(1) = 50
            RateMaximums(1) = 5000
            RateMinimums(2) = 5000
            RateMaximums(2) = 150000

            ValueScrollBar.Minimum = RateMinimums(1)
            ValueScrollBar.Maximum = RateMaximums(1) + 500
            ValueScrollBar.SmallChange = 100
            ValueScrollBar.LargeChange = 500
            ' The start value 100 sits above RateMinimums(1) 50 rather than on it.
            ValueScrollBar.Value = 100
            DetailScrollBar.Minimum = RateMinimums(2)
            DetailScrollBar.Maximum = RateMaximums(2) + 999
            DetailScrollBar.SmallChange = 100
            DetailScrollBar.LargeChange = 1000
            DetailScrollBar.Value = 5100
            ValueScrollBar.Visible = True

            SecondOptionButton.Checked = True
            FifthTextBox.Text = ""
            ' RateMinimums(1) 50 / 100 = 0.5, which needs "#,##0.0" to show "0.5"; "#,##0" would
            ' show "1".
            SecondOptionButton.Text = Format(RateMinimums(1) / 100, "#,##0.0") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0604", New Object() {}) & PoolSettings.SpaceText & Format(RateMaximums(1) / 100, "#,##0") & " " &
                      PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main) & " / h"
            FirstOptionButton.Text = Format(RateMinimums(2) / 100, "#,##0") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0604", New Object() {}) & PoolSettings.SpaceText & Format(RateMaximums(2) / 100, "#,##0") & " " &
                      PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main) & " / h"

        ElseIf PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 Then
            ' Chlorine scales the caps inversely; a reading of 1000 gives TotalCap 10,000,000 and
            ' LowerPercentLimit 4,000, the same as unit 1. A zero reading gives an infinite
            ' quotient that cannot be stored in the Integer field.
            TotalCap = 10000000000.0# / PoolSettings.CurrentReadings.Chlorine
            LowerPercentLimit = 4000000 / PoolSettings.CurrentReadings.Chlorine

            ' These band limits and scroll bar settings are fixed and do not follow the Chlorine
            ' reading, unlike the caps.
            Minimums(1) = 1300
            Maximums(1) = 40000
            Minimums(2) = 40000
            Maximums(2) = 1400000

            ValueScrollBar2.Minimum = Minimums(1)
            ValueScrollBar2.Maximum = Maximums(1) + 500
            ValueScrollBar2.SmallChange = 50
            ValueScrollBar2.LargeChange = 500
            ValueScrollBar2.Value = 1300
            PageScrollBar.Minimum = Minimums(2)
            PageScrollBar.Maximum = Maximums(2) + 4999
            PageScrollBar.SmallChange = 1000
            PageScrollBar.LargeChange = 5000
            PageScrollBar.Value = 40000
            ValueScrollBar2.Visible = True

            FirstRadioButton.Checked = True
            FourthTextBox.Text = ""
            FirstRadioButton.Text = Format(Minimums(1), "#,##0") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0604", New Object() {}) & PoolSettings.SpaceText & Format(Maximums(1), "#,##0") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
            SecondRadioButton.Text = Format(Minimums(2), "#,##0") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0604", New Object() {}) & PoolSettings.SpaceText & Format(Maximums(2), "#,##0") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)

            ' With Chlorine 1000, RateCap is 2,000,000 and RateStep is 500, again matching unit 1.
            RateCap = 2000000000.0# / PoolSettings.CurrentReadings.Chlorine
            RateStep = 500000.0# / PoolSettings.CurrentReadings.Chlorine

            RateMinimums(1) = 250
            RateMaximums(1) = 10000
            RateMinimums(2) = 10000
            RateMaximums(2) = 400000

            ValueScrollBar.Minimum = RateMinimums(1)
            ValueScrollBar.Maximum = RateMaximums(1) + 500
            ValueScrollBar.SmallChange = 50
            ValueScrollBar.LargeChange = 500
            ValueScrollBar.Value = 250
            DetailScrollBar.Minimum = RateMinimums(2)
            DetailScrollBar.Maximum = RateMaximums(2) + 4999
            DetailScrollBar.SmallChange = 1000
            DetailScrollBar.LargeChange = 5000
            DetailScrollBar.Value = 10000
            ValueScrollBar.Visible = True

            SecondOptionButton.Checked = True
            FifthTextBox.Text = ""
            SecondOptionButton.Text = Format(RateMinimums(1), "#,##0") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0604", New Object() {}) & PoolSettings.SpaceText & Format(RateMaximums(1), "#,##0") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main) & " / h"
            FirstOptionButton.Text = Format(RateMinimums(2), "#,##0") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0604", New Object() {}) & PoolSettings.SpaceText & Format(RateMaximums(2), "#,##0") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main) & " / h"

        ElseIf PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 3 Then
            ' CInt rounds to the nearest Integer. A DensityFactor of 2 gives TotalCap 5,000,000
            ' and LowerPercentLimit 2,000.
            TotalCap = CInt(10000000.0 / PoolSettings.DensityFactor)
            LowerPercentLimit = CInt(4000 / PoolSettings.DensityFactor)

            Minimums(1) = 1000
            Maximums(1) = 30000
            Minimums(2) = 30000
            Maximums(2) = 1000000

            ValueScrollBar2.Minimum = Minimums(1)
            ValueScrollBar2.Maximum = Maximums(1) + 500
            ValueScrollBar2.SmallChange = 50
            ValueScrollBar2.LargeChange = 500
            ValueScrollBar2.Value = 1000
            PageScrollBar.Minimum = Minimums(2)
            PageScrollBar.Maximum = Maximums(2) + 4999
            PageScrollBar.SmallChange = 1000
            PageScrollBar.LargeChange = 5000
            PageScrollBar.Value = 30000
            ValueScrollBar2.Visible = True

            FirstRadioButton.Checked = True
            FourthTextBox.Text = ""
            FirstRadioButton.Text = Format(Minimums(1), "#,##0") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0604", New Object() {}) & PoolSettings.SpaceText & Format(Maximums(1), "#,##0") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)
            SecondRadioButton.Text = Format(Minimums(2), "#,##0") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0604", New Object() {}) & PoolSettings.SpaceText & Format(Maximums(2), "#,##0") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main)

            ' RateCap and RateStep stay Single without CInt, so a DensityFactor of 3 keeps a
            ' fraction: 500 / 3 is about 166.67.
            RateCap = 2000000.0# / PoolSettings.DensityFactor
            RateStep = 500 / PoolSettings.DensityFactor

            RateMinimums(1) = 200
            RateMaximums(1) = 10000
            RateMinimums(2) = 10000
            RateMaximums(2) = 350000

            ValueScrollBar.Minimum = RateMinimums(1)
            ValueScrollBar.Maximum = RateMaximums(1) + 500
            ValueScrollBar.SmallChange = 50
            ValueScrollBar.LargeChange = 500
            ValueScrollBar.Value = 200
            DetailScrollBar.Minimum = RateMinimums(2)
            DetailScrollBar.Maximum = RateMaximums(2) + 4999
            DetailScrollBar.SmallChange = 1000
            DetailScrollBar.LargeChange = 5000
            DetailScrollBar.Value = 10000
            ValueScrollBar.Visible = True

            SecondOptionButton.Checked = True
            FifthTextBox.Text = ""
            SecondOptionButton.Text = Format(RateMinimums(1), "#,##0") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0604", New Object() {}) & PoolSettings.SpaceText & Format(RateMaximums(1), "#,##0") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main) & " / h"
            FirstOptionButton.Text = Format(RateMinimums(2), "#,##0") & PoolSettings.SpaceText & Utilities.GetLocalizedString("T0604", New Object() {}) & PoolSettings.SpaceText & Format(RateMaximums(2), "#,##0") & " " & PoolSettings.ChemicalFormulas(PoolSettings.SecondaryProfile.MainParameters.Volume_Main) & " / h"

        End If
    End Sub

    ''' <summary>
    ''' Returns True only when ThirdTextBox2 and FourthTextBox are non-blank after Trim,
    ''' FirstInputBox is non-empty (untrimmed), and both FourthTextBox and FirstInputBox convert
    ''' with CInt. ThirdTextBox2's content is never converted.
    ''' </summary>
    Private Function ValidatePoolEntry() As Boolean
        If ThirdTextBox2.Text.Trim <> "" And FourthTextBox.Text.Trim <> "" And FirstInputBox.Text <> "" Then
            Try
                Dim number As Integer
                ' The converted numbers are discarded; the calls only test conversion. Text that
                ' is not numeric, or outside the Integer range, throws and yields False.
                ' Culture-formatted text such as "12.6" converts (to 13) and passes.
                number = CInt(FourthTextBox.Text)
                number = CInt(FirstInputBox.Text)
                Return True
            Catch ex As Exception
                Return False
            End Try
        Else
            Return False
        End If
    End Function

#End Region

End Class
