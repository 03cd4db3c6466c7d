''' <summary>The page's script in the browser: pickers, availability popup, messages and the delete confirmation.</summary>
Public Class PageScriptTests
    Inherits ScreenTest

    ''' <summary>
    ''' Each case expects exactly one suggestion. "ar" also matches Arun Kumar, and "e" also matches
    ''' Anna Joseph and Beena George, all of whom are already listed on booking 101, so the picker
    ''' must leave them out.
    ''' </summary>
    <Theory>
    <InlineData("txtSurgeon", "ar", "Sara Thomas (Anaesthesiology)", "imgAddSurgeon", "lblSurgeonName", "Sara Thomas")>
    <InlineData("txtScrubNurses", "e", "Celine Varghese", "imgScrubNurse", "lblSrubNurseName", "Celine Varghese")>
    Public Sub PickerSuggestsUnlistedNamesAndTheChosenOneIsAdded(textBox As String, typed As String, suggestion As String,
                                                                    addButton As String, label As String, name As String)
        screen.Open(101)
        ' Doctor suggestions add the speciality in parentheses, while nurse suggestions show the
        ' name only. The list label shows just the name.
        Assert.Equal({suggestion}, screen.Suggestions(textBox, typed))
        screen.Choose(suggestion)
        ' The add is a partial postback, so the test waits until the update panel has been redrawn
        ' before reading the list.
        screen.ClickAndWait(screen.BySuffix(addButton))
        Assert.Contains(name, screen.Listed(label))
    End Sub

    <Fact>
    Public Sub ChoosingADoctorShowsTheirOtherAssignmentsThatDay()
        screen.Open(104)
        screen.Choose(screen.Suggestions("txtSurgeon", "Rav").Single())
        ' The dialog gives the title, the doctor's name, and one line per other booking on that
        ' day. Each line holds the booking number, the date in DD-Mon-YYYY form, and the role,
        ' where SR appears as "Surgeon".
        Assert.Matches("^Availability: Ravi Menon is assigned to other bookings .*\n.*\n105 22-Dec-2026 Surgeon$", screen.Dialog())
        ' The dialog is closed before the next pick so that Dialog() reads the new one.
        screen.DialogButton("OK").Click()
        screen.Choose(screen.Suggestions("txtAnesthesiologist", "Pri").Single())
        Assert.Equal("Availability: No other assignments on the day of this surgery.", screen.Dialog())
    End Sub

    <Fact>
    Public Sub RefusedAddShowsItsWarning()
        screen.Open(101)
        screen.ClickAndWait(screen.BySuffix("imgAddSurgeon"))
        ' Clicking add with an empty box is refused on the server, and the warning appears as a
        ' dialog.
        Assert.Equal("Warning: Surgeon Name Cannot be Blank", screen.Dialog())
    End Sub

    <Fact>
    Public Sub ApprovedSurgeonIsRemovedOnlyAfterYes()
        screen.Open(101)
        screen.ClickAndWait(DeleteButton("Arun Kumar"))
        ' The confirmation text starts with the role, the booking and the name. "No" must leave
        ' the row in place.
        Assert.StartsWith("Surgeon, booking 101: Arun Kumar", screen.Dialog())
        screen.DialogButton("No").Click()
        Assert.Contains("Arun Kumar", screen.Listed("lblSurgeonName"))
        screen.ClickAndWait(DeleteButton("Arun Kumar"))
        screen.ClickAndWait(screen.DialogButton("Yes"))
        ' Only "Yes" removes the row, after its own partial postback.
        Assert.Equal({"Meera Nair"}, screen.Listed("lblSurgeonName"))
    End Sub

    <Fact>
    Public Sub SaveShowsItsOutcome()
        screen.Open(101)
        ' NONE leaves the booking with no chief surgeon, so the save is refused. CHEIFSURG is the
        ' stored value for the chief-surgeon role.
        Role("Arun Kumar").SelectByValue("NONE")
        ClickSave()
        Assert.Equal("Warning: Please select chief surgeon", screen.Dialog())
        screen.DialogButton("OK").Click()
        Role("Arun Kumar").SelectByValue("CHEIFSURG")
        ClickSave()
        Assert.Equal("Info: Data Saved Successfully", screen.Dialog())
    End Sub

End Class
