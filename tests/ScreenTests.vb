Imports System.IO

''' <summary>The jobs of the Resource Assignments screen, run in the browser against the running site.</summary>
Public Class ScreenTests
    Inherits ScreenTest

    <Fact>
    Public Sub SavedBookingShowsItsAssignmentsInTheFourLists()
        ' Booking 101 has saved rows, so the four lists come from the stored assignments rather
        ' than from the surgery request.
        screen.Open(101)
        Assert.Equal({"Arun Kumar", "Meera Nair"}, screen.Listed("lblSurgeonName"))
        Assert.Equal({"John Mathew"}, screen.Listed("lblAnsName"))
        Assert.Equal({"Anna Joseph"}, screen.Listed("lblSrubNurseName"))
        Assert.Equal({"Beena George"}, screen.Listed("lblCirNurseName"))
        Assert.Equal("ASTSURG01", Role("Meera Nair").SelectedOption.GetAttribute("value"))
        Assert.True(screen.Driver.FindElement(By.Id("btnSave")).Enabled)
    End Sub

    <Fact>
    Public Sub BookingWithNothingSavedShowsItsSurgeryRequest()
        screen.Open(102)
        ' Booking 102 has nothing saved, so its surgery request is shown. Rows are ordered by type
        ' and priority, which puts Ravi Menon (priority 1) ahead of Arun Kumar, and nurse lists
        ' start empty because a request holds only doctors.
        Assert.Equal({"Ravi Menon", "Arun Kumar"}, screen.Listed("lblSurgeonName"))
        Assert.Equal({"Priya Das"}, screen.Listed("lblAnsName"))
        Assert.Empty(screen.Listed("lblSrubNurseName"))
        Assert.Empty(screen.Listed("lblCirNurseName"))
        Assert.Equal("CHEIFSURG", Role("Ravi Menon").SelectedOption.GetAttribute("value"))
    End Sub

    <Fact>
    Public Sub CompletedSurgeryCannotBeSaved()
        screen.Open(103)
        Dim save As IWebElement = screen.Driver.FindElement(By.Id("btnSave"))
        Assert.False(save.Enabled)
        ' Booking 103 is completed. The test re-enables Save in the browser and clicks it, and the
        ' stored rows must stay unchanged, showing that the server refuses the save as well.
        Dim before As List(Of String) = Screen.StoredRows(103)
        screen.ClickAndWait(DeleteButton("Arun Kumar"))
        screen.Driver.ExecuteScript("var save = document.getElementById('btnSave'); save.disabled = false; save.className = '';")
        ClickSave()
        Assert.Equal(before, Screen.StoredRows(103))
    End Sub

    <Fact>
    Public Sub NoSignedInUserGoesToTheSignInAndBack()
        screen.Open(101, userCode:=Nothing)
        Assert.Contains("/stubs/SignIn.signin", screen.Driver.Url)
        screen.Driver.FindElement(By.Id("UserCode")).SendKeys("U042")
        screen.Driver.FindElement(By.Id("btnSignIn")).Click()
        screen.Wait().Until(Function(d) d.Url.EndsWith("/Theatre/ResourcesAssignments.aspx?Tbslno=101"))
        Assert.Equal({"Arun Kumar", "Meera Nair"}, screen.Listed("lblSurgeonName"))
    End Sub

    <Theory>
    <InlineData("txtSurgeon", "hdnSurCode", "imgAddSurgeon", "lblSurgeonName", "D005", "Ravi Menon", "D001", "Arun Kumar", "Surgeon")>
    <InlineData("txtAnesthesiologist", "hdnAnsCode", "imgAddAns", "lblAnsName", "D004", "Priya Das", "D003", "John Mathew", "Anesthesiologist")>
    <InlineData("txtScrubNurses", "hdnScrubNurseSlNo", "imgScrubNurse", "lblSrubNurseName", "3", "Celine Varghese", "1", "Anna Joseph", "Nurse")>
    <InlineData("txtCirculatoryNurses", "hdnCirNurseSlNo", "imgCirNurse", "lblCirNurseName", "4", "Divya Pillai", "2", "Beena George", "Nurse")>
    Public Sub AddsAPickAndRefusesABlankOrListedOne(textBox As String, codeField As String, addButton As String, label As String,
                                                          newCode As String, newName As String, listedCode As String, listedName As String, kind As String)
        screen.Open(101)
        Dim before As List(Of String) = screen.Listed(label)
        screen.ClickAndWait(screen.BySuffix(addButton))
        ' Messages() records every ShowError call, so an exact one-item list proves the blank add
        ' raised just this warning. Both nurse lists use the word "Nurse".
        Assert.Equal({"Warning: " & kind & " Name Cannot be Blank"}, screen.Messages())
        screen.DialogButton("OK").Click()

        screen.Pick(textBox, newName, codeField, newCode)
        screen.ClickAndWait(screen.BySuffix(addButton))
        ' A new pick is appended at the end of the list.
        Assert.Equal(before.Append(newName), screen.Listed(label))

        screen.Pick(textBox, listedName, codeField, listedCode)
        screen.ClickAndWait(screen.BySuffix(addButton))
        ' A pick whose code is already listed is refused, and the list keeps the earlier addition
        ' unchanged.
        Assert.Equal("Warning: " & kind & " Already Added", screen.Messages().Last())
        Assert.Equal(before.Append(newName), screen.Listed(label))
    End Sub

    <Theory>
    <InlineData("Meera Nair", "txtSurgeon", "hdnSurCode", "D005", "Ravi Menon", "imgAddSurgeon", "lblSurgeonName")>
    <InlineData("John Mathew", "txtAnesthesiologist", "hdnAnsCode", "D004", "Priya Das", "imgAddAns", "lblAnsName")>
    <InlineData("Anna Joseph", "txtScrubNurses", "hdnScrubNurseSlNo", "3", "Celine Varghese", "imgScrubNurse", "lblSrubNurseName")>
    Public Sub RemovesASavedAndAnUnsavedOne(savedName As String, textBox As String, codeField As String, newCode As String, newName As String,
                                                   addButton As String, label As String)
        screen.Open(101)
        screen.Pick(textBox, newName, codeField, newCode)
        screen.ClickAndWait(screen.BySuffix(addButton))
        Assert.Contains(newName, screen.Listed(label))
        ' Removing a saved row and removing an unsaved one follow different paths, and each must
        ' drop the name from the list.
        screen.ClickAndWait(DeleteButton(savedName))
        Assert.DoesNotContain(savedName, screen.Listed(label))
        screen.ClickAndWait(DeleteButton(newName))
        Assert.DoesNotContain(newName, screen.Listed(label))
    End Sub

    <Fact>
    Public Sub WithoutAChiefSurgeonNothingIsStored()
        screen.Open(101)
        Dim before As List(Of String) = Screen.StoredRows(101)
        Role("Arun Kumar").SelectByValue("NONE")
        ClickSave()
        Assert.Equal({"Warning: Please select chief surgeon"}, screen.Messages())
        Assert.Equal(before, Screen.StoredRows(101))

        ' The session is still signed in from the first Open, so no form appears. Open installs
        ' the message hook only when it signs in, so WatchMessages is called here by hand.
        screen.Open(104, userCode:=Nothing)
        screen.WatchMessages()
        before = Screen.StoredRows(104)
        ' Removing Meera Nair leaves booking 104 without a chief surgeon, so nothing is stored.
        screen.ClickAndWait(DeleteButton("Meera Nair"))
        ClickSave()
        Assert.Equal({"Warning: Please select chief surgeon"}, screen.Messages())
        Assert.Equal(before, Screen.StoredRows(104))
    End Sub

    <Fact>
    Public Sub SaveStoresTheSurgeryRequestWithTheUser()
        screen.Open(102, userCode:="U042")
        ClickSave()
        Assert.Equal({"Info: Data Saved Successfully"}, screen.Messages())
        Assert.Equal({"AN:D004:FIRSTANAS:1:U042:HO1", "SR:D001:ASTSURG01:2:U042:HO1", "SR:D005:CHEIFSURG:1:U042:HO1"}, Screen.StoredRows(102))
    End Sub

    <Fact>
    Public Sub SaveDeletesRemovedRowsUpdatesRolesAndAddsNewOnes()
        screen.Open(101, userCode:="U042")
        screen.ClickAndWait(DeleteButton("Meera Nair"))
        Role("John Mathew").SelectByValue("SECONDANAS")
        screen.Pick("txtScrubNurses", "Celine Varghese", "hdnScrubNurseSlNo", "3")
        screen.ClickAndWait(screen.BySuffix("imgScrubNurse"))
        ClickSave()
        Assert.Equal({"Info: Data Saved Successfully"}, screen.Messages())
        ' Meera Nair's row is deleted. John Mathew's row is updated but keeps user U001, because
        ' the update sets only the role and order. Celine Varghese is inserted with U042 and order
        ' 2. Nurse rows show nr_slno as their code and an empty role.
        Assert.Equal({"AN:D003:SECONDANAS:1:U001:HO1", "CN:2::1:U001:HO1", "SN:1::1:U001:HO1", "SN:3::2:U042:HO1", "SR:D001:CHEIFSURG:1:U001:HO1"},
                     Screen.StoredRows(101))
        Assert.Equal({"Arun Kumar"}, screen.Listed("lblSurgeonName"))
    End Sub

    <Fact>
    Public Sub WhenTheDatabaseRefusesThereIsAnErrorAndNothingIsStored()
        screen.Open(102)
        screen.Pick("txtSurgeon", "Unknown Doctor", "hdnSurCode", "D999")
        screen.ClickAndWait(screen.BySuffix("imgAddSurgeon"))
        ClickSave()
        ' The database refuses the row with D999. SaveResourcesAssignments returns False before
        ' Commit, so the surgery request's rows inserted earlier in the same transaction are
        ' dropped too, and nothing is stored.
        Assert.Equal({"Error: There is an Error"}, screen.Messages())
        Assert.Empty(Screen.StoredRows(102))
    End Sub

    <Fact>
    Public Sub AnExceptionInAHandlerIsWrittenToTheErrorLog()
        Dim log As String = Path.Combine(Screen.RepositoryRoot, "src", "App_Data", "ErrorLog.txt")
        ' Only the text appended after this length is read, so entries written before the test
        ' cannot satisfy the assertions.
        Dim before As Long = If(File.Exists(log), New FileInfo(log).Length, 0)
        screen.Open(101)
        ' The apostrophes in the name and the code make the add command's handler throw. The
        ' handler writes the exception to the log together with its method name.
        screen.Pick("txtSurgeon", "O'Brien", "hdnSurCode", "D'01")
        screen.ClickAndWait(screen.BySuffix("imgAddSurgeon"))
        Dim added As String = File.ReadAllText(log).Substring(CInt(before))
        Assert.Contains("Method : rptResourceSurgeon_ItemCommand", added)
        Assert.Contains("SyntaxErrorException", added)
    End Sub

End Class
