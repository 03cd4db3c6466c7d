Imports System.IO
Imports Npgsql
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Support.UI

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The Resource Assignments screen of the running site (run.sh start), driven in Debian's Chromium as a user would,
''' over the seed database, which each test loads afresh.
''' </summary>
Public Class Screen
    Implements IDisposable

    Public Shared ReadOnly SiteUrl As String = If(Environment.GetEnvironmentVariable("THEATRE_URL"), "http://127.0.0.1:8080")
    Public Shared ReadOnly ConnectionString As String = "Host=127.0.0.1;Port=5432;Database=theatre;Username=theatre;Password=theatre"
    Public Shared ReadOnly RepositoryRoot As String = FindRepositoryRoot()

    Public ReadOnly Driver As ChromeDriver

    Public Sub New()
        ResetDatabase()
        Dim options As New ChromeOptions With {.BinaryLocation = "/usr/bin/chromium"}
        options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--disable-background-networking",
                             "--disable-component-update", "--disable-sync", "--no-first-run", "--window-size=1400,1000")
        Driver = New ChromeDriver(ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver"), options)
    End Sub

    Private Shared Function FindRepositoryRoot() As String
        Dim folder As String = AppContext.BaseDirectory
        Do Until File.Exists(Path.Combine(folder, "db", "Theatre.sql"))
            folder = Path.GetDirectoryName(folder)
        Loop
        Return folder
    End Function

    Public Shared Sub ResetDatabase()
        Using connection As New NpgsqlConnection(ConnectionString)
            connection.Open()
            Using command As New NpgsqlCommand(File.ReadAllText(Path.Combine(RepositoryRoot, "db", "Theatre.sql")), connection)
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>The booking's stored rows as "TYPE:code:role:order:user:hospital", in a fixed order.</summary>
    Public Shared Function StoredRows(tbSlNo As Integer) As List(Of String)
        Dim rows As New List(Of String)
        Using connection As New NpgsqlConnection(ConnectionString)
            connection.Open()
            Using command As New NpgsqlCommand("SELECT tbc_type || ':' || COALESCE(do_code, nr_slno::text) || ':' || COALESCE(resource_priority, '') || ':' || " &
                                               "priority || ':' || COALESCE(user_code, '') || ':' || COALESCE(ho_code, '') " &
                                               "FROM theatre_resource_assignment WHERE tb_slno = @tb ORDER BY 1", connection)
                command.Parameters.AddWithValue("tb", tbSlNo)
                Using reader As NpgsqlDataReader = command.ExecuteReader()
                    While reader.Read()
                        rows.Add(reader.GetString(0))
                    End While
                End Using
            End Using
        End Using
        Return rows
    End Function

    Public Function Wait() As WebDriverWait
        Return New WebDriverWait(Driver, TimeSpan.FromSeconds(20))
    End Function

    ''' <summary>Asks for the booking's screen; with a user code, signs in through the stand-in on the way.</summary>
    Public Sub Open(tbSlNo As Integer, Optional userCode As String = "U001")
        Driver.Navigate().GoToUrl(SiteUrl & "/Theatre/ResourcesAssignments.aspx?Tbslno=" & tbSlNo)
        If userCode IsNot Nothing Then
            Driver.FindElement(By.Id("UserCode")).SendKeys(userCode)
            Driver.FindElement(By.Id("btnSignIn")).Click()
            Wait().Until(Function(d) d.FindElements(By.Id("UpdatePanel1")).Count > 0)
            WatchMessages()
        End If
    End Sub

    ''' <summary>Records every message the page shows (ShowError), whatever else ShowError does.</summary>
    Public Sub WatchMessages()
        Driver.ExecuteScript("window.shownMessages = []; var shown = window.ShowError;" &
                             "window.ShowError = function (kind, message) { shownMessages.push(kind + ': ' + message); if (shown) shown(kind, message); };")
    End Sub

    Public Function Messages() As List(Of String)
        Return CType(Driver.ExecuteScript("return window.shownMessages;"), IEnumerable(Of Object)).Select(Function(m) CStr(m)).ToList()
    End Function

    ''' <summary>Clicks a control inside the update panel and waits until the partial postback has redrawn it.</summary>
    Public Sub ClickAndWait(element As IWebElement)
        Driver.ExecuteScript("document.getElementById('UpdatePanel1').firstElementChild.setAttribute('data-old', '1');")
        element.Click()
        Wait().Until(Function(d) CBool(CType(d, IJavaScriptExecutor).ExecuteScript(
            "var c = document.getElementById('UpdatePanel1').firstElementChild; return c != null && !c.hasAttribute('data-old') && " &
            "!Sys.WebForms.PageRequestManager.getInstance().get_isInAsyncPostBack();")))
    End Sub

    ''' <summary>The element whose id ends with the given suffix (Mono names repeater header controls ..._ctl00_...).</summary>
    Public Function BySuffix(suffix As String) As IWebElement
        Return Driver.FindElement(By.CssSelector("[id$='" & suffix & "']"))
    End Function

    ''' <summary>The names shown in a list: lblSurgeonName, lblAnsName, lblSrubNurseName or lblCirNurseName.</summary>
    Public Function Listed(labelId As String) As List(Of String)
        Return Driver.FindElements(By.CssSelector("span[id*='_" & labelId & "']")).Select(Function(e) e.Text).ToList()
    End Function

    ''' <summary>Picks a doctor or nurse in a list's header as the picker does: the name in the box, the code in its hidden fields.</summary>
    Public Sub Pick(textBoxId As String, name As String, ParamArray hiddenValues As String())
        Driver.ExecuteScript("document.querySelector(""[id$='_" & textBoxId & "']"").value = arguments[0];", name)
        For i As Integer = 0 To hiddenValues.Length - 1 Step 2
            Driver.ExecuteScript("document.querySelector(""[id$='_" & hiddenValues(i) & "']"").value = arguments[0];", hiddenValues(i + 1))
        Next
    End Sub

    ''' <summary>Types into a list header's picker and returns the suggestions it shows.</summary>
    Public Function Suggestions(textBoxId As String, text As String) As List(Of String)
        BySuffix("_" & textBoxId).SendKeys(text)
        Dim menu As IWebElement = Wait().Until(Function(d) d.FindElements(By.CssSelector("ul.ui-autocomplete")).FirstOrDefault(Function(e) e.Displayed))
        Return menu.FindElements(By.TagName("li")).Select(Function(e) e.Text).ToList()
    End Function

    Public Sub Choose(suggestion As String)
        Driver.FindElements(By.CssSelector("ul.ui-autocomplete li")).First(Function(e) e.Displayed AndAlso e.Text = suggestion).Click()
    End Sub

    ''' <summary>The open dialog's title and text, once one is open.</summary>
    Public Function Dialog() As String
        Dim shown As IWebElement = Wait().Until(Function(d) d.FindElements(By.CssSelector(".ui-dialog")).FirstOrDefault(Function(e) e.Displayed))
        Return shown.FindElement(By.CssSelector(".ui-dialog-title")).Text & ": " & shown.FindElement(By.CssSelector(".ui-dialog-content")).Text
    End Function

    Public Function DialogButton(text As String) As IWebElement
        Return Driver.FindElements(By.CssSelector(".ui-dialog-buttonpane button")).First(Function(e) e.Displayed AndAlso e.Text = text)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Driver.Quit()
    End Sub

End Class

''' <summary>A test of the screen: each test has its own browser over a fresh seed database.</summary>
Public MustInherit Class ScreenTest
    Implements IDisposable

    Protected ReadOnly screen As New Screen()

    Public Sub Dispose() Implements IDisposable.Dispose
        screen.Dispose()
    End Sub

    ''' <summary>The list row that shows the name.</summary>
    Protected Function Row(name As String) As IWebElement
        Return screen.Driver.FindElement(By.XPath("//tr[td/span[text()='" & name & "']]"))
    End Function

    Protected Function Role(name As String) As SelectElement
        Return New SelectElement(Row(name).FindElement(By.TagName("select")))
    End Function

    Protected Function DeleteButton(name As String) As IWebElement
        Return Row(name).FindElement(By.CssSelector("input[type='image']"))
    End Function

    Protected Sub ClickSave()
        screen.ClickAndWait(screen.Driver.FindElement(By.Id("btnSave")))
    End Sub

End Class
