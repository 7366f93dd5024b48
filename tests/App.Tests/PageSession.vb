<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' A nurse in Debian's chromium, signed in through the sign-in stand-in, on the entry page of the sample patient
Public Class PageSession
    Implements IDisposable

    Public Const Site As String = "http://127.0.0.1:8080"
    Public Const Database As String = "Host=127.0.0.1;Database=hospital;Username=hospital;Password=hospital"
    Public Const PagePath As String = "/NS/InfusionTransfustion.aspx?Pt_No=P0001&IpNo=IP0001&DoCode=D001&AdmitDate=01/12/2026"

    Public ReadOnly Driver As ChromeDriver

    Public Sub New(Optional userCode As String = "N001", Optional path As String = PagePath)
        Dim options As New ChromeOptions With {.BinaryLocation = "/usr/bin/chromium"}
        options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--disable-background-networking", "--window-size=1366,900")
        options.SetLoggingPreference(LogType.Browser, LogLevel.All)
        Driver = New ChromeDriver(ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver"), options)
        Driver.Navigate().GoToUrl(Site & "/SignIn.ashx?UserCode=" & userCode & "&ReturnUrl=" & Uri.EscapeDataString(path))
        Js("Sys.WebForms.PageRequestManager.getInstance().add_endRequest(function () { window.postsDone = (window.postsDone || 0) + 1; });")
    End Sub

    Public Function Js(script As String, ParamArray args() As Object) As Object
        Return Driver.ExecuteScript(script, args)
    End Function

    Public Function Find(css As String) As IWebElement
        Return Driver.FindElement(By.CssSelector(css))
    End Function

    Public Function Value(css As String) As String
        Return Find(css).GetAttribute("value")
    End Function

    Public Sub WaitUntil(condition As Func(Of Boolean))
        Dim wait As New WebDriverWait(Driver, TimeSpan.FromSeconds(15))
        wait.Until(Function(d) condition())
    End Sub

    ' Does what raises a partial postback and waits for its end; the message that the page shows then, or ""
    Public Function Post(action As Action) As String
        Js("$('#divMessage').text('');")
        Dim done As Long = CLng(If(Js("return window.postsDone || 0;"), 0L))
        action()
        WaitUntil(Function() CLng(Js("return window.postsDone || 0;")) > done)
        Return CStr(Js("return $('#divMessage').text();")).Trim()
    End Function

    Public Function Click(css As String) As String
        Return Post(Sub() Find(css).Click())
    End Function

    ' Types part of a name into the look-up box and picks the match from #divDictionary
    Public Sub Pick(box As String, text As String, name As String)
        Find(box).Clear()
        Find(box).SendKeys(text)
        Dim row As IWebElement = Nothing
        WaitUntil(Function()
                      row = Driver.FindElements(By.CssSelector("#divDictionary .dictRow")).FirstOrDefault(Function(r) r.Displayed AndAlso r.Text = name)
                      Return row IsNot Nothing
                  End Function)
        row.Click()
    End Sub

    Public Sub EnterItem(text As String, name As String, qty As String, Optional remarks As String = "")
        Pick("[id$=txt_FooterItemDesc]", text, name)
        Find("[id$=txt_FooterQty]").Clear()
        Find("[id$=txt_FooterQty]").SendKeys(qty)
        Find("[id$=txt_FooterRemarks]").Clear()
        Find("[id$=txt_FooterRemarks]").SendKeys(remarks)
    End Sub

    Public Function AddItem(text As String, name As String, qty As String, Optional remarks As String = "") As String
        EnterItem(text, name, qty, remarks)
        Return Click("[id$=ImagebtnAdd]")
    End Function

    ' Types a time into a picker's box as a nurse would, then clicks away
    Public Sub SetTime(box As String, time As String)
        Find(box).Click()
        Threading.Thread.Sleep(300)
        Find(box).Clear()
        Find(box).SendKeys(time)
        Threading.Thread.Sleep(300)
        Find(".pageTitle").Click()
        Threading.Thread.Sleep(300)
    End Sub

    ' A button of the open jQuery UI dialog
    Public Function DialogButton(text As String) As IWebElement
        Return Driver.FindElements(By.CssSelector(".ui-dialog-buttonpane button")).First(Function(b) b.Displayed AndAlso b.Text = text)
    End Function

    ' The visible rows of a list that hold an entry, with its edit button
    Private Function ListRows(table As String) As IEnumerable(Of IWebElement)
        Return Driver.FindElements(By.CssSelector(table & " tbody tr")).Where(Function(r) r.Displayed AndAlso r.FindElements(By.CssSelector("[id*=imgEdit]")).Count > 0)
    End Function

    ' The visible rows of a list as text, cells joined by |
    Public Function Rows(table As String) As List(Of String)
        Return ListRows(table).Select(Function(r) String.Join("|", r.FindElements(By.TagName("td")).Select(Function(c) c.Text.Trim()))).ToList()
    End Function

    Public Function RowButton(table As String, index As Integer, button As String) As String
        Return Post(Sub() ListRows(table).ElementAt(index).FindElement(By.CssSelector("[id*=" & button & "]")).Click())
    End Function

    Public Function ScriptErrors() As List(Of String)
        Return Driver.Manage().Logs.GetLog(LogType.Browser).Where(Function(l) l.Level = LogLevel.Severe).Select(Function(l) l.Message).ToList()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Driver.Quit()
    End Sub

End Class
