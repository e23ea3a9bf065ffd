' Wraps one Selenium RemoteWebDriver in helpers that a larger program calls to start a browser,
' work through pages of a web portal, read their content and shut the browser down. Each
' constructor first kills leftover driver processes. It then builds browser-specific service and
' options and stores the new session in the public driver field, which every other method reads.
' Most helpers find an element by id, name, XPath, CSS selector, class or tag, act on it, and
' either return 0 or swallow errors through On Error Resume Next. Several helpers call
' sessionchecker first and set the blnChromeNothing flag when a lookup, click or navigation fails.
' Url checks browser and driver processes before reading the current address.
Imports System.Collections.ObjectModel
Imports System.Threading
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Edge
Imports OpenQA.Selenium.Firefox
Imports OpenQA.Selenium.IE
Imports OpenQA.Selenium.Remote
Imports OpenQA.Selenium.Safari
Imports OpenQA.Selenium.Support.UI
Public Class DriverForAutomation
    ''' <summary>
    ''' Set only by the parameterless constructor and disposed at the end of DisposeForDriverAsync;
    ''' the other constructors keep their driver services in locals.
    ''' </summary>
    Private services As ChromeDriverService
    ''' <summary>
    ''' Set only by the parameterless constructor, together with services.
    ''' </summary>
    Private options As ChromeOptions
    ''' <summary>
    ''' The one live session used by every helper. It is Nothing until a constructor succeeds, and a
    ''' constructor given a browser name it does not recognise leaves it Nothing.
    ''' </summary>
    Public driver As RemoteWebDriver = Nothing
    ''' <summary>
    ''' Assigned only by the download constructor. DisposeForDriver takes its own parameter of the
    ''' same name, so this field does not decide which processes it kills.
    ''' </summary>
    Private browserName As String = "Chrome"

    ''' <summary>
    ''' Create Driver for Automation
    ''' </summary>
    ''' <param name="strBrowser"></param>
    Public Sub New(strBrowser As String)
        ' Runs before the new driver exists, so driver is still Nothing here. Only the running
        ' driver processes for the named browser are killed; for IE the Quit call on Nothing fails
        ' and On Error Resume Next skips it.
        DisposeForDriver(strBrowser)
        ' Browser names are compared case-sensitively, so "chrome" or "Firefox" match no branch
        ' and no driver is created.
        If strBrowser = "Chrome" Then
            ' Each branch expects the driver executable to sit in Application.StartupPath under
            ' the file name given here.
            Dim chromeService As ChromeDriverService = ChromeDriverService.CreateDefaultService(Application.StartupPath, "chromedriver.exe")
            Dim chromeOpts As ChromeOptions = New ChromeOptions()
            ' Hides the console window that the driver executable would otherwise open.
            chromeService.HideCommandPromptWindow = True
            chromeOpts.Proxy = Nothing
            chromeOpts.AddExcludedArgument("ignore-certifcate-errors")
            chromeOpts.AddArguments("chrome.switches", "--disable-extensions")
            ' Makes Chrome download PDF files instead of showing them in its built-in viewer.
            chromeOpts.AddUserProfilePreference("plugins.always_open_pdf_externally", True)
            chromeOpts.AddArgument("start-maximized")
            chromeOpts.AddArgument("no-sandbox")
            chromeOpts.AddArguments("chrome.switches", "--disable-extensions", "--disable-blink-features", "--disable-blink-features=AutomationControlled")
            ' The TimeSpan is the command timeout: each WebDriver command waits up to 40 seconds
            ' for the driver to answer before throwing.
            driver = New ChromeDriver(chromeService, chromeOpts, TimeSpan.FromSeconds(40))

        ElseIf strBrowser = "FireFox" Then
            Dim serviceforFirefox As FirefoxDriverService = FirefoxDriverService.CreateDefaultService(Application.StartupPath, "geckodriver.exe")
            Dim firefoxOption As New FirefoxOptions()
            serviceforFirefox.HideCommandPromptWindow = True
            serviceforFirefox.HideCommandPromptWindow = True
            ' Firefox commands get a 1000-second command timeout, far longer than the 40 seconds
            ' of the Chrome branch.
            driver = New FirefoxDriver(serviceforFirefox, firefoxOption, TimeSpan.FromSeconds(1000))

        ElseIf strBrowser = "IE" Then
            Dim serviceforIE As InternetExplorerDriverService = InternetExplorerDriverService.CreateDefaultService(Application.StartupPath, "IEDriverServer.exe")
            Dim ieOption As InternetExplorerOptions = New InternetExplorerOptions()
            ' IgnoreZoomLevel lets the IE driver start when browser zoom is not 100 percent. The
            ' Accept setting accepts unexpected alerts automatically, so the next command does not
            ' fail on them.
            ieOption.IgnoreZoomLevel = True
            ieOption.UnhandledPromptBehavior = UnhandledPromptBehavior.Accept
            ' Lets the IE driver start even when Protected Mode settings differ between security
            ' zones.
            ieOption.IntroduceInstabilityByIgnoringProtectedModeSettings = True
            serviceforIE.HideCommandPromptWindow = True
            driver = New InternetExplorerDriver(serviceforIE, ieOption)

        ElseIf strBrowser = "Safari" Then
            Dim services As SafariDriverService = SafariDriverService.CreateDefaultService(Application.StartupPath, "chromedriver.exe")
            Dim options As SafariOptions = New SafariOptions()
            services.HideCommandPromptWindow = True
            driver = New SafariDriver(services, options)

        ElseIf strBrowser = "Edge" Then
            Dim edgeService As EdgeDriverService = EdgeDriverService.CreateDefaultService(Application.StartupPath, "msedgedriver.exe")
            Dim edgeOpts As New EdgeOptions()
            edgeService.HideCommandPromptWindow = True
            driver = New EdgeDriver(edgeService, edgeOpts)
            ' Chrome is maximized through its start-maximized argument. Edge gets no such argument
            ' here, so its window is maximized after the session starts.
            driver.Manage().Window.Maximize()

        End If

    End Sub
    ''' <summary>
    ''' Create Chrome Driver for Automation
    ''' </summary>
    Public Sub New()
        ' Reads strWebbrowser instead of taking a parameter, so the processes killed depend on
        ' that value at construction time. driver is still Nothing here, so no Quit runs for
        ' Chrome, Edge or FireFox.
        DisposeForDriver(strWebbrowser)
        ' Always starts Chrome, whatever strWebbrowser holds. The service and options go into the
        ' fields so that DisposeForDriverAsync can dispose the service later.
        services = ChromeDriverService.CreateDefaultService(Application.StartupPath, "chromedriver.exe")
        services.HideCommandPromptWindow = True
        options = New ChromeOptions()
        With options
            ' Passes Chrome's remote-allow-origins switch with a wildcard, so the browser accepts
            ' the driver's DevTools connections from any origin.
            .AddArgument("--remote-allow-origins=*")
            ' Removes the enable-automation switch that ChromeDriver adds by default.
            .AddExcludedArgument("enable-automation")
        End With
        ' Uses a 100-second command timeout, longer than the 40 seconds of the Chrome branch in
        ' the browser-name constructor.
        driver = New ChromeDriver(services, options, TimeSpan.FromSeconds(100))
    End Sub
    ''' <summary>
    ''' Get Auth Token From Driver
    ''' </summary>
    ''' <returns></returns>
    Public Function GetAuthToken() As String
        Try
            ' GetCookieNamed returns Nothing when no AuthToken cookie is visible for the current
            ' page. .Value then throws, and the Catch turns that into an empty string.
            Return driver.Manage.Cookies.GetCookieNamed("AuthToken").Value.ToString
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Click Button if Exist - Accessbitility
    ''' </summary>
    Public Function EnableFlutterAccess() As Boolean

        ' The script visits every element in document order and clicks only the first one whose
        ' aria-label is exactly 'Enable accessibility', returning true. It returns false when no
        ' element matches.
        Dim jsEnableScript As String = "
        const allElements = document.querySelectorAll('*');
        for (let el of allElements) {
            if (el.getAttribute('aria-label') === 'Enable accessibility') {
                el.click();
                return true;
            }
        }   return false;"

        ' The script's true or false comes back as a .NET Boolean, or as Nothing if the script
        ' returned nothing.
        Dim result = driver.ExecuteScript(jsEnableScript)

        ' Nothing and false both give False, so the caller learns only whether a click happened.
        Return If(result IsNot Nothing AndAlso Convert.ToBoolean(result), True, False)
    End Function
    ''' <summary>
    ''' Set Login Page Input Value
    ''' </summary>
    ''' <param name="ValueType"></param>
    ''' <param name="strValue"></param>
    Public Sub SetLoginPageInputTagValueByType(ValueType As LoginInputType, strValue As String)
        ' All input elements are read once. The loop walks them in document order and types into
        ' at most one of them.
        Dim elementList As IReadOnlyCollection(Of IWebElement) = driver.FindElements(By.TagName("input"))
        Dim inputIndex As Integer = 1
        For Each element As IWebElement In elementList
            ' LoginID matches either the User ID field or the TAN field, whichever comes first.
            ' The scan stops at the first match. Inputs without an aria-label never match.
            If ValueType = LoginInputType.LoginID And If(element.GetAttribute("aria-label"), "").Contains("Enter Your User ID") Then
                ' SendKeys appends to whatever text the field already holds; nothing clears the
                ' field first.
                element.SendKeys(strValue)
                Exit For
            ElseIf ValueType = LoginInputType.Password And If(element.GetAttribute("aria-label"), "").Contains("Enter Your Password") Then
                element.SendKeys(strValue)
                Exit For
            ElseIf ValueType = LoginInputType.LoginID And If(element.GetAttribute("aria-label"), "").Contains("Enter TAN of Deductor") Then
                element.SendKeys(strValue)
                Exit For
            End If
            inputIndex = inputIndex + 1
        Next
    End Sub
    ''' <summary>
    ''' Selects which labelled input SetLoginPageInputTagValueByType fills; LoginID covers two
    ''' different labels.
    ''' </summary>
    Public Enum LoginInputType
        LoginID
        Password
        NewTan
    End Enum
    ''' <summary>
    ''' Validate Page Load
    ''' </summary>
    Public Function IsPageLoadedSuccessfully() As Boolean
        ' document.readyState moves through loading, interactive and complete. Only complete
        ' returns True, and requests the page's scripts start later are not waited for.
        Return driver.ExecuteScript("return document.readyState").Equals("complete")
    End Function
    ''' <summary>
    ''' Find Element - shadow XPATH
    ''' </summary>
    ''' <param name="customDriver"></param>
    ''' <param name="xpath"></param>
    Public Function FindElementByXPath(customDriver As DriverForAutomation, xpath As String) As IWebElement
        ' Searches the session of the instance passed in, not this instance's own driver.
        Try
            Return customDriver.driver.FindElement(By.XPath(xpath))
        Catch ex As Exception
            ' Wraps the lookup failure with the XPath in the message and keeps the original
            ' exception as InnerException.
            Throw New Exception("Element not found with XPath: " & xpath, ex)
        End Try
    End Function
    ''' <summary>
    ''' Execute Java Script
    ''' </summary>
    ''' <param name="script">JS</param>
    ''' <param name="args">Args</param>
    ''' <returns></returns>
    Public Function ExecuteJS(script As String, ParamArray args() As Object) As Object
        ' args become the script's arguments array, so the script reads them as arguments[0],
        ' arguments[1] and so on.
        Dim js As IJavaScriptExecutor = CType(driver, IJavaScriptExecutor)
        Return js.ExecuteScript(script, args)
    End Function
    ''' <summary>
    ''' Click Element and send enter key for TRACES Custom portal Authentication
    ''' </summary>
    ''' <param name="ElementID"></param>
    Public Function SelectAndSendEnterkey(ElementID As String) As Integer
        ' Every failure below continues with the next statement. A failed lookup therefore leaves
        ' wElement as Nothing instead of throwing.
        On Error Resume Next
        ' sessionchecker returns True only when the session id is gone. With no session, nothing
        ' happens and the function returns 0.
        If sessionchecker() = False Then
            Dim wElement As IWebElement = driver.FindElement(By.Id(ElementID))
            If IsNothing(wElement) Then
                ' Records the failed lookup in blnChromeNothing and leaves with Integer's default
                ' 0.
                blnChromeNothing = True
                Exit Function
            End If
            wElement.Click()
            Thread.Sleep(1000)
            ' My.Computer.Keyboard.SendKeys types at the operating-system level into whichever
            ' window has focus, not through WebDriver, so the browser window must be in front. The
            ' pauses give the page time to react between keys, 4.5 seconds in total.
            My.Computer.Keyboard.SendKeys("{END}")
            Thread.Sleep(2000)
            My.Computer.Keyboard.SendKeys("{ENTER}")
            Thread.Sleep(1500)
            My.Computer.Keyboard.SendKeys("{ENTER}")
            ' Integer functions default to 0, so every path out of this function returns 0.
            SelectAndSendEnterkey = 0
        Else
        End If
    End Function
    ''' <summary>
    ''' Create Driver for Automation (Payment with Download)
    ''' </summary>
    ''' <param name="strBrowser"></param>
    ''' <param name="downloadFilepath"></param>
    Public Sub New(strBrowser As String, downloadFilepath As String)
        ' The call is not awaited. DisposeForDriverAsync returns at its first Await, so its
        ' directory cleanup and process kills run later on a continuation instead of finishing
        ' before the steps below.
        DisposeForDriverAsync()
        browserName = strBrowser
        ' Creates the download folder if it is missing; CreateDirectory also builds any missing
        ' parent folders.
        If Not System.IO.Directory.Exists(downloadFilepath) Then
            System.IO.Directory.CreateDirectory(downloadFilepath)
        End If
        ' Chrome's download preference group: no save prompt, and downloads go to the given
        ' folder. The same dictionary is also handed to the IE and Safari options as a capability
        ' named download.
        Dim chromePrefs As New Dictionary(Of String, Object) From {
        {"prompt_for_download", "false"},
        {"default_directory", downloadFilepath}
    }


        If strBrowser = "Chrome" Then
            Dim chromeService As ChromeDriverService = ChromeDriverService.CreateDefaultService(Application.StartupPath, "chromedriver.exe")
            Dim chromeOpts As ChromeOptions = New ChromeOptions()
            chromeService.HideCommandPromptWindow = True
            chromeOpts.Proxy = Nothing
            chromeOpts.AddExcludedArgument("ignore-certifcate-errors")
            chromeOpts.AddArguments("chrome.switches", "--disable-extensions")
            chromeOpts.AddArgument("no-sandbox")
            chromeOpts.AddUserProfilePreference("plugins.always_open_pdf_externally", True)
            chromeOpts.AddArgument("start-maximized")
            ' Nests the dictionary under "download", which gives the profile preferences
            ' download.prompt_for_download and download.default_directory.
            chromeOpts.AddUserProfilePreference("download", chromePrefs)
            chromeOpts.AddArgument("no-sandbox")
            chromeOpts.AddArguments("chrome.switches", "--disable-extensions", "--disable-blink-features", "--disable-blink-features=AutomationControlled")
            ' No command timeout is passed here, so Selenium's default applies instead of the 40
            ' seconds used by the browser-name constructor.
            driver = New ChromeDriver(chromeService, chromeOpts)

        ElseIf strBrowser = "FireFox" Then
            Dim serviceforFirefox As FirefoxDriverService = FirefoxDriverService.CreateDefaultService(Application.StartupPath, "geckodriver.exe")
            Dim firefoxOption As New FirefoxOptions()
            firefoxOption.SetPreference("browser.download.dir", downloadFilepath)
            ' folderList 2 tells Firefox to save into the folder set by browser.download.dir
            ' instead of the desktop or the default downloads folder.
            firefoxOption.SetPreference("browser.download.folderList", 2)
            firefoxOption.SetPreference("browser.download.manager.showWhenStarting", False)
            firefoxOption.SetPreference("browser.helperApps.neverAsk.saveToDisk", "application/x-gzip")
            firefoxOption.SetPreference("browser.helperApps.neverAsk.saveToDisk", "application/zip")

            firefoxOption.SetPreference("browser.helperApps.neverAsk.saveToDisk", "application/pdf")
            ' Turns off Firefox's built-in PDF viewer, so PDF responses are handled as downloads.
            firefoxOption.SetPreference("pdfjs.disabled", True)

            ' Points the service at a fixed Firefox install path instead of letting geckodriver
            ' find the browser.
            serviceforFirefox.FirefoxBinaryPath = "C:\Program Files\Mozilla Firefox\firefox.exe"
            serviceforFirefox.HideCommandPromptWindow = True
            driver = New FirefoxDriver(serviceforFirefox, firefoxOption, TimeSpan.FromSeconds(1000))

        ElseIf strBrowser = "IE" Then
            Dim serviceforIE As InternetExplorerDriverService = InternetExplorerDriverService.CreateDefaultService(Application.StartupPath, "InternetExplorerDriver.exe")
            Dim ieOption As InternetExplorerOptions = New InternetExplorerOptions()
            serviceforIE.HideCommandPromptWindow = True
            ieOption.AddAdditionalCapability("download", chromePrefs)
            driver = New InternetExplorerDriver(serviceforIE, ieOption)

        ElseIf strBrowser = "Safari" Then
            Dim services As SafariDriverService = SafariDriverService.CreateDefaultService(Application.StartupPath, "")
            Dim options As SafariOptions = New SafariOptions()
            services.HideCommandPromptWindow = True
            options.AddAdditionalCapability("download", chromePrefs)
            driver = New SafariDriver(services, options)

        ElseIf strBrowser = "Edge" Then
            Dim edgeService As EdgeDriverService = EdgeDriverService.CreateDefaultService(Application.StartupPath, "msedgedriver.exe")
            Dim edgeOpts As New EdgeOptions()
            edgeService.HideCommandPromptWindow = True
            ' Edge receives only the download folder, as an additional capability named
            ' download.default_directory.
            edgeOpts.AddAdditionalCapability("download.default_directory", downloadFilepath)
            driver = New EdgeDriver(edgeService, edgeOpts)
            driver.Manage().Window.Maximize()

        End If

    End Sub
    ''' <summary>
    ''' Delete Scoped Directory
    ''' </summary>
    Private Sub DeleteScopeDirectory()
        Try
            ' Looks only at the top level of the user's temp folder for folders named scoped_dir*.
            ' ChromeDriver uses that prefix for the temporary profiles it creates.
            Dim tempPath As String = System.IO.Path.GetTempPath()
            Dim scopedDirs = System.IO.Directory.GetDirectories(tempPath, "scoped_dir*", System.IO.SearchOption.TopDirectoryOnly)
            For Each scopedDir In scopedDirs
                ' Each folder is deleted in its own Try. A folder that cannot be removed yet is
                ' skipped, and the rest are still tried.
                Try
                    System.IO.Directory.Delete(scopedDir, True)
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Dispose The Driver
    ''' </summary>
    ''' <returns></returns>
    Public Function DisposeForDriver(browserName As String)
        ' Ignores every error from here on, including killing a process that has already exited
        ' and calling Quit on a driver that is Nothing.
        On Error Resume Next
        Dim procCount As Integer = -1
        If browserName = "Chrome" Then
            ' GetProcessesByName matches every chromedriver process on the machine, not only the
            ' one this instance started, so other sessions' drivers are killed too.
            Dim chromeProcess As Process() = Process.GetProcessesByName("chromedriver")
            procCount = chromeProcess.Length
            If procCount > 0 Then
                ' Kills from the last array entry down to the first; procCount ends at 0.
                While procCount > 0
                    chromeProcess(procCount - 1).Kill()
                    procCount -= 1
                End While
                ' Quit runs only when at least one driver process was found. If none was found,
                ' the existing session is left alone.
                If Me.driver IsNot Nothing Then
                    Me.driver.Quit()
                End If
            End If
        ElseIf browserName = "Edge" Then
            ' Same pattern as the Chrome branch, applied to msedgedriver processes.
            Dim chromeProcess As Process() = Process.GetProcessesByName("msedgedriver")
            procCount = chromeProcess.Length
            If procCount > 0 Then
                While procCount > 0
                    chromeProcess(procCount - 1).Kill()
                    procCount -= 1
                End While
                If Me.driver IsNot Nothing Then
                    Me.driver.Quit()
                End If
            End If
        ElseIf browserName = "FireFox" Then
            Dim firefoxProcess As Process() = Process.GetProcessesByName("geckodriver")
            procCount = firefoxProcess.Length
            ' For FireFox, the Quit below runs whether or not any geckodriver process was found.
            While procCount > 0
                firefoxProcess(procCount - 1).Kill()
                procCount -= 1
            End While
            If Me.driver IsNot Nothing Then
                Me.driver.Quit()
            End If
        ElseIf browserName = "IE" Then
            Dim firefoxProcess As Process() = Process.GetProcessesByName("IEDriverServer")
            procCount = firefoxProcess.Length
            While procCount > 0
                firefoxProcess(procCount - 1).Kill()
                procCount -= 1
            End While
            ' For IE, Quit is called without a Nothing check. When driver is Nothing, the error is
            ' skipped by On Error Resume Next.
            driver.Quit()
        End If
        ' The function's own result variable is never assigned, so callers receive Nothing.
        Return DisposeForDriver
    End Function
    ''' <summary>
    ''' Check for Control
    ''' </summary>
    ''' <param name="ElementName"></param>
    ''' <returns>True/False</returns>
    Public Function CheckForControlByXpath(ElementName As String) As Boolean
        ' A missing element makes FindElement throw. The error is skipped, wElement stays Nothing,
        ' and False is returned.
        On Error Resume Next
        Dim wElement As IWebElement
        wElement = driver.FindElement(By.XPath(ElementName))
        If Not wElement Is Nothing Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Check for Control By Id
    ''' </summary>
    ''' <param name="ElementName"></param>
    ''' <returns>True/False</returns>
    Public Function CheckForControlById(ElementName As String) As Boolean
        On Error Resume Next
        Dim wElement As IWebElement
        wElement = driver.FindElement(By.Id(ElementName))
        ' Unlike CheckForControlByXpath, an element that exists but shows no visible text also
        ' gives False.
        If wElement IsNot Nothing AndAlso wElement.Text <> "" Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Check for Control
    ''' </summary>
    ''' <param name="ElementName"></param>
    ''' <returns>True/False</returns>
    Public Function CheckForControl(ElementName As String) As Boolean
        On Error Resume Next
        Dim wElement As IWebElement
        ' ElementName is a CSS selector here. As in CheckForControlById, an element with empty
        ' visible text counts as absent.
        wElement = driver.FindElement(By.CssSelector(ElementName))
        If wElement IsNot Nothing AndAlso wElement.Text <> "" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Click By XPath
    ''' </summary>
    ''' <param name="path">Confiuration</param>
    ''' <returns>0</returns>
    Public Function ClickByXpath(path As String) As Integer
        Try
            ' When the session is gone, the Try does nothing and the function returns Integer's
            ' default 0.
            If sessionchecker() = False Then
                driver.FindElement(By.XPath(path)).Click()
                Return 0
            End If
        Catch ex As Exception
            If sessionchecker() = False Then
                ' These three XPaths differ only in the span index. When the click fails, the same
                ' button is tried under cdk-overlay-5 instead of cdk-overlay-4; for example,
                ' span[3] under overlay 4 becomes span[3] under overlay 5.
                If path = "//*[@id='cdk-overlay-4']/div/div/span[4]/span/button" Then
                    driver.FindElement(By.XPath("//*[@id='cdk-overlay-5']/div/div/span[4]/span/button")).Click()
                End If
                If path = "//*[@id='cdk-overlay-4']/div/div/span[3]/span/button" Then
                    driver.FindElement(By.XPath("//*[@id='cdk-overlay-5']/div/div/span[3]/span/button")).Click()

                End If
                If path = "//*[@id='cdk-overlay-4']/div/div/span[2]/span/button" Then
                    driver.FindElement(By.XPath("//*[@id='cdk-overlay-5']/div/div/span[2]/span/button")).Click()

                End If
                ' The flag is set and 0 is returned even when the fallback click succeeds. A
                ' failure of the fallback click itself reaches the caller, because it happens
                ' inside the Catch block.
                blnChromeNothing = True
                Return 0

            End If
        End Try
    End Function
    ''' <summary>
    ''' By Id Click
    ''' </summary>
    ''' <param name="id"></param>
    Public Function ClickById(id As String)
        ' No error handling: a missing id throws NoSuchElementException to the caller. The
        ' function has no declared type and returns Nothing.
        driver.FindElement(By.Id(id)).Click()
    End Function
    ''' <summary>
    ''' Id Wait
    ''' </summary>
    ''' <param name="elementId">Name</param>
    ''' <param name="timeoutSeconds">Second</param>
    Public Function WaitForElementById(elementId As String, timeoutSeconds As Integer)
        ' Polls until an element with this id is present and displayed. After timeoutSeconds, a
        ' WebDriverTimeoutException is thrown to the caller.
        Dim wdWait = New WebDriverWait(driver, TimeSpan.FromSeconds(timeoutSeconds))
        wdWait.Until(ExpectedConditions.ElementIsVisible(By.Id(elementId)))
    End Function

    ''' <summary>
    ''' Wait For Element by Class message Aout Session automati click for Success Data show
    ''' </summary>
    ''' <param name="className"></param>
    ''' <returns></returns>
    Public Function WaitForElementByClass(className As String) As IWebElement
        Try
            ' A single lookup with no polling. Only NoSuchElementException becomes Nothing; other
            ' WebDriver errors still throw.
            Return driver.FindElement(By.ClassName(className))
        Catch ex As NoSuchElementException
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Element Exit OR Not
    ''' </summary>
    ''' <param name="xPath">Config</param>
    ''' <returns>True/False</returns>
    Public Function IsElementExist(xPath As String) As Boolean
        Try
            ' Any exception, including a malformed XPath or a lost session, gives False.
            Dim driverElement = driver.FindElement(By.XPath(xPath))
            Return driverElement IsNot Nothing
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Driver User Element Get Config Type
    ''' </summary>
    ''' <param name="xpath">Element</param>
    ''' <returns>Driver(Code)</returns>
    Public Function GetElementByXpath(xpath As String) As IWebElement
        ' Throws NoSuchElementException when nothing matches; IsElementExist is the Boolean form
        ' of this check.
        Return driver.FindElement(By.XPath(xpath))
    End Function
    ''' <summary>
    ''' Element Attributen
    ''' </summary>
    ''' <param name="xPath">config</param>
    ''' <param name="attrName">Config Name</param>
    ''' <returns>Attribute</returns>
    Public Function GetAttributeByXpath(xPath As String, attrName As String) As String
        Try
            Dim wElement As IWebElement
            wElement = driver.FindElement(By.XPath(xPath))
            ' GetAttribute returns Nothing when the attribute is absent, so Nothing means either
            ' no element or no attribute.
            Return wElement.GetAttribute(attrName)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Elements By to Config
    ''' </summary>
    ''' <param name="xpath">Element Name</param>
    ''' <returns>ElementList</returns>
    Public Function FindElementsByXpath(xpath As String) As IReadOnlyCollection(Of IWebElement)
        ' Returns an empty collection, not Nothing, when nothing matches.
        Return driver.FindElements(By.XPath(xpath))
    End Function
    ''' <summary>
    ''' Click Element Lsit
    ''' </summary>
    ''' <param name="ElementName"></param>
    ''' <param name="Value2Check"></param>
    ''' <returns>0</returns>
    Public Function ClickElementFromMulti(ElementName As String, Value2Check As String) As Integer
        On Error Resume Next
        Dim wElementList As IList(Of IWebElement)
        ' Clicks every element whose visible text equals Value2Check exactly, not only the first.
        ' An error on one element moves on to the next.
        wElementList = driver.FindElements(By.CssSelector(ElementName))
        For Each wElement As IWebElement In wElementList
            If wElement.Text = Value2Check Then
                wElement.Click()
            End If
        Next
    End Function
    ''' <summary>
    ''' Click Multi Element
    ''' </summary>
    ''' <param name="ElementName"></param>
    ''' <param name="Value2Check"></param>
    ''' <returns>0</returns>
    Public Function ClickElementFromMultiContains(ElementName As String, Value2Check As String) As Integer
        On Error Resume Next
        Dim wElementList As IList(Of IWebElement)
        ' By.LinkText already requires a link's whole text to equal Value2Check. The Contains test
        ' therefore passes for every link found, and the first one is clicked.
        wElementList = driver.FindElements(By.LinkText(Value2Check))
        For Each wElement As IWebElement In wElementList
            If wElement.Text.Contains(Value2Check) Then
                wElement.Click()
                Exit Function
            End If
        Next
    End Function
    ''' <summary>
    ''' Element XPath Command 
    ''' </summary>
    ''' <param name="ElementName">Config Name</param>
    ''' <returns>0</returns>
    Public Function PerformXPathOnMulti(ElementName As String) As Integer
        On Error Resume Next
        Dim wElementList As IList(Of IWebElement)
        wElementList = driver.FindElements(By.XPath(ElementName))
        For Each wElement As IWebElement In wElementList
            ' Clicks each match in document order except those whose text is exactly 'logout'. The
            ' test is lower case, so a link reading 'Logout' is still clicked.
            If wElement.Text <> "logout" Then
                wElement.Click()
            End If
        Next
    End Function
    ''' <summary>
    ''' Element Perform
    ''' </summary>
    ''' <param name="ElementName">config</param>
    ''' <returns>0</returns>
    Public Function PerformXPath(ElementName As String) As Integer
        On Error Resume Next
        Dim wElement As IWebElement
        ' Clicks only the first XPath match. If there is none, both this line and the click fail
        ' silently.
        wElement = driver.FindElement(By.XPath(ElementName))

        wElement.Click()
    End Function
    ''' <summary>
    ''' Send Keys for Element
    ''' </summary>
    ''' <param name="ElementName"></param>
    ''' <param name="Value"></param>
    ''' <returns>0</returns>
    Public Function PerformXPathSendKey(ElementName As String, Value As String) As Integer
        On Error Resume Next
        Dim wElement As IWebElement
        wElement = driver.FindElement(By.XPath(ElementName))
        ' Appends Value to the first matching element's current text.
        wElement.SendKeys(Value)
    End Function
    ''' <summary>
    ''' Element by Config .Setkeys
    ''' </summary>
    ''' <param name="ElementName"></param>
    ''' <param name="ElementValue"></param>
    ''' <returns>0</returns>
    Public Function PerformsendKeysById(ElementName As String, ElementValue As String) As Integer

        On Error Resume Next
        ' Runs only while a session id exists.
        If sessionchecker() = False Then
            Dim wElementList As IList(Of IWebElement)
            ' FindElements returns an empty list rather than Nothing when the id is absent. The
            ' list is Nothing only if the call itself failed and its error was skipped.
            wElementList = driver.FindElements(By.Id(ElementName))
            If wElementList Is Nothing Then
                blnChromeNothing = True
                Exit Function
            End If
            ' Types the value into every element carrying this id.
            For Each wElement As IWebElement In wElementList
                wElement.SendKeys(ElementValue)
            Next
            PerformsendKeysById = 0
        Else
        End If
    End Function
    ''' <summary>
    ''' Based On Element Setkey - If you want first name give set key By,Name
    ''' </summary>
    ''' <param name="ElementName"></param>
    ''' <param name="ElementValue"></param>
    ''' <returns>0</returns>
    Public Function PerformsendKeysByName(ElementName As String, ElementValue As String) As Integer
        On Error Resume Next
        Dim wElementList As IList(Of IWebElement)
        ' Fills every element that has this name attribute; several fields sharing one name all
        ' get the same text.
        wElementList = driver.FindElements(By.Name(ElementName))
        For Each wElement As IWebElement In wElementList
            wElement.SendKeys(ElementValue)
        Next
    End Function

    ''' <summary>
    ''' Dropdown By Element Index
    ''' </summary>
    ''' <param name="ElementName"></param>
    ''' <param name="ElementValue"></param>
    ''' <returns></returns>
    Public Function PerformDropdownselectByIndexById(ElementName As String, ElementValue As Integer) As Integer
        On Error Resume Next
        Dim wElement As IWebElement
        ' If the element is missing or is not a select element, SelectElement's constructor fails.
        ' The error is skipped and 0 is still returned.
        wElement = driver.FindElement(By.Id(ElementName))
        Dim selectelement As SelectElement = New SelectElement(wElement)
        ' SelectByIndex is zero-based over the option list, so 0 picks the first option.
        selectelement.SelectByIndex(ElementValue)
        Return 0
    End Function
    ''' <summary>
    ''' Dropdown Data Set Using Name by Index
    ''' </summary>
    ''' <param name="ElementName"></param>
    ''' <param name="ElementValue"></param>
    ''' <returns></returns>
    Public Function PerformDropdownselectByIndexByName(ElementName As String, ElementValue As Integer) As Integer
        On Error Resume Next
        Dim wElement As IWebElement
        wElement = driver.FindElement(By.Name(ElementName))
        Dim selectelement As SelectElement = New SelectElement(wElement)
        selectelement.SelectByIndex(ElementValue)
        Return 0
    End Function
    ''' <summary>
    ''' DropDown Data Set Using Id by Value
    ''' </summary>
    ''' <param name="ElementName"></param>
    ''' <param name="ElementValue"></param>
    ''' <returns></returns>
    Public Function PerformDropdownselectByValueById(ElementName As String, ElementValue As String) As Integer
        On Error Resume Next
        Dim wElement As IWebElement
        wElement = driver.FindElement(By.Id(ElementName))
        Dim selectelement As SelectElement = New SelectElement(wElement)
        ' SelectByValue matches the option's value attribute, not its visible text.
        selectelement.SelectByValue(ElementValue)
        Return 0
    End Function
    ''' <summary>
    ''' Set Value by Id javaScipt
    ''' </summary>
    ''' <param name="elementId"></param>
    ''' <param name="value"></param>
    Public Sub SetValueByIdUsingJS(elementId As String, value As String)
        ' Implicit conversion: RemoteWebDriver implements IJavaScriptExecutor.
        Dim jsExecutor As IJavaScriptExecutor = driver
        ' Setting value directly skips keyboard events, and the change event sent afterwards lets
        ' listeners on the element react. The event is created without bubbles. Nothing happens
        ' when no element has the id.
        Dim javaScriptSetValue As String = "var el = document.getElementById(arguments[0]);
        if (el) { el.value = arguments[1]; 
        el.dispatchEvent(new Event('change')); } "
        jsExecutor.ExecuteScript(javaScriptSetValue, elementId, value)
    End Sub
    ''' <summary>
    ''' Java Script Execute 
    ''' </summary>
    ''' <param name="script">Config</param>
    Public Sub ExecuteJavaScript(script As String)
        Dim js As IJavaScriptExecutor = CType(driver, IJavaScriptExecutor)
        ' Any script error is thrown to the caller; PerformScript is the variant that ignores
        ' errors.
        js.ExecuteScript(script)
    End Sub

    ''' <summary>
    ''' Java Script Execute
    ''' </summary>
    ''' <param name="script">Config</param>
    Public Sub PerformExecuteScript(script As String)
        Dim js As IJavaScriptExecutor = CType(driver, IJavaScriptExecutor)
        ' Does the same as ExecuteJavaScript.
        js.ExecuteScript(script)
    End Sub

    ''' <summary>
    ''' Select Based Value by Name
    ''' </summary>
    ''' <param name="ElementName"></param>
    ''' <param name="ElementValue"></param>
    ''' <returns></returns>
    Public Function PerformDropdownselectByValueByName(ElementName As String, ElementValue As String) As Integer
        On Error Resume Next
        Dim wElement As IWebElement
        wElement = driver.FindElement(By.Name(ElementName))
        Dim selectelement As SelectElement = New SelectElement(wElement)
        selectelement.SelectByValue(ElementValue)
        Return 0
    End Function
    ''' <summary>
    ''' Drop Down Select Text id
    ''' </summary>
    ''' <param name="ElementName"></param>
    ''' <param name="ElementValue"></param>
    ''' <returns></returns>
    Public Function PerformDropdownselectByTextById(ElementName As String, ElementValue As String) As Integer
        On Error Resume Next
        Dim wElement As IWebElement
        wElement = driver.FindElement(By.Id(ElementName))
        Dim selectelement As SelectElement = New SelectElement(wElement)
        ' In Visual Basic, comparing a string with Nothing treats Nothing as an empty string, so
        ' both Nothing and "" skip the selection.
        If ElementValue <> Nothing Then
            selectelement.SelectByText(ElementValue)
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Dropdown by Name and Text 
    ''' </summary>
    ''' <param name="ElementName"></param>
    ''' <param name="ElementValue"></param>
    ''' <returns></returns>
    Public Function PerformDropdownselectByTextByName(ElementName As String, ElementValue As String) As Integer
        On Error Resume Next
        Dim wElement As IWebElement
        wElement = driver.FindElement(By.Name(ElementName))
        Dim selectelement As SelectElement = New SelectElement(wElement)
        ' SelectByText needs the option's full visible text. Unlike the Id version, an empty value
        ' is not skipped here; its failure is simply ignored.
        selectelement.SelectByText(ElementValue)
        Return 0
    End Function
    ''' <summary>
    ''' Get Element Liasts
    ''' </summary>
    ''' <param name="Element">Config</param>
    ''' <returns>Lists</returns>
    Public Function getListofElementsbyIdOrName(Element As String) As IList(Of IWebElement)
        On Error Resume Next
        ' Tries id first, then name. An id match wins even when elements with that name also
        ' exist.
        getListofElementsbyIdOrName = driver.FindElements(By.Id(Element))
        If getListofElementsbyIdOrName.Count > 0 Then
            Exit Function
        Else
        End If
        getListofElementsbyIdOrName = driver.FindElements(By.Name(Element))
        If getListofElementsbyIdOrName.Count > 0 Then
            Exit Function
        Else
        End If
        ' Neither lookup found anything, so the function returns Nothing instead of an empty list.
        getListofElementsbyIdOrName = Nothing
    End Function
    ''' <summary>
    ''' Set Value for Text or value
    ''' </summary>
    ''' <param name="wElement"></param>
    ''' <param name="Value2Set"></param>
    ''' <param name="typeToSet"></param>
    ''' <returns></returns>
    Public Function PerformDropdownUsingWebElement(wElement As IWebElement, Value2Set As String, typeToSet As String) As Integer
        On Error Resume Next
        Dim selElement As SelectElement = New SelectElement(wElement)
        If Not IsNothing(selElement) Then
            ' typeToSet is compared case-sensitively with Text, Value and Index; any other value
            ' selects nothing.
            If typeToSet = "Text" Then
                selElement.SelectByText(Value2Set)
            ElseIf typeToSet = "Value" Then
                selElement.SelectByValue(Value2Set)
            ElseIf typeToSet = "Index" Then
                ' Value2Set is converted from String to Integer implicitly, so "2" picks the third
                ' option. A non-numeric string raises a conversion error that is skipped.
                selElement.SelectByIndex(Value2Set)
            End If
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Option Click Action
    ''' </summary>
    ''' <param name="ElementName"></param>
    ''' <returns></returns>
    Public Function PerformRadioClickById(ElementName As String) As Integer
        On Error Resume Next
        Dim wElement As IWebElement
        wElement = driver.FindElement(By.Id(ElementName))
        wElement.Click()

        Return 0
    End Function
    ''' <summary>
    ''' Click Option Name
    ''' </summary>
    ''' <param name="ElementName">Config</param>
    ''' <returns></returns>
    Public Function PerformRadioClickByName(ElementName As String) As Integer
        On Error Resume Next
        Dim wElement As IWebElement
        wElement = driver.FindElement(By.Name(ElementName))
        wElement.Click()
        Return 0
    End Function
    ''' <summary>
    ''' Button Click By Id
    ''' </summary>
    ''' <param name="ElementName"></param>
    ''' <returns></returns>
    Public Function PerformButtonClickById(ElementName As String) As Integer
        On Error Resume Next
        Dim wElement As IWebElement
        wElement = driver.FindElement(By.Id(ElementName))
        ' Submit sends the form that contains the element instead of clicking the element.
        wElement.Submit()
        Return 0
    End Function
    ''' <summary>
    ''' Button Click By Name
    ''' </summary>
    ''' <param name="ElementName"></param>
    ''' <returns></returns>
    Public Function PerformButtonClickByName(ElementName As String) As Integer
        On Error Resume Next
        Dim wElement As IWebElement
        wElement = driver.FindElement(By.Name(ElementName))
        ' A missing element is skipped by On Error Resume Next: wElement stays Nothing and the
        ' empty branch returns 0.
        If IsNothing(wElement) Then
        Else
            wElement.Submit()
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Navigate Page Link
    ''' </summary>
    ''' <param name="Url">Config Url</param>
    ''' <returns>0</returns>
    Public Function Navigate(Url As String) As Integer
        Try
            ' With no session, the navigation is skipped and the final Return gives 0.
            If sessionchecker() = False Then
                driver.Navigate.GoToUrl(Url)
                Return 0
            End If
        Catch ex As Exception
            ' Any failure to load the URL, including a page-load timeout, sets the flag and
            ' returns 0.
            blnChromeNothing = True
            Exit Function
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Perform Script Based in Our Config
    ''' </summary>
    ''' <param name="Script"></param>
    ''' <returns></returns>
    Public Function PerformScript(Script As String) As Integer
        On Error Resume Next
        ' When driver is Nothing, the cast gives Nothing and the script is skipped.
        Dim js As IJavaScriptExecutor = driver
        If IsNothing(js) Then
        Else
            js.ExecuteScript(Script)
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Quit the Chrome Processes
    ''' </summary>
    Public Sub QuitForDriver()
        ' Kills every process named chrome on the machine, including browser windows opened
        ' outside this driver. A process that cannot be killed throws to the caller.
        For Each item As Process In Process.GetProcessesByName("chrome")
            item.Kill()
        Next
    End Sub
    ''' <summary>
    ''' Get Text Based by Css Class Name
    ''' </summary>
    ''' <param name="strClassName"></param>
    ''' <returns></returns>
    Public Function GetTextByClassName(strClassName As String) As String
        Dim wElement As IWebElement
        ' FindElementByClassName throws when nothing matches, so a missing element reaches the
        ' caller as an exception rather than as "".
        wElement = driver.FindElementByClassName(strClassName)
        If Not wElement Is Nothing Then
            Return wElement.Text
        Else
            Return ""
        End If

    End Function
    ''' <summary>
    ''' Click Link By Class Name
    ''' </summary>
    ''' <param name="CssClass"></param>
    ''' <returns></returns>
    Public Function ClickOnCssClassLink(CssClass As String) As Integer
        On Error Resume Next
        Dim wElement As IWebElement
        ' Takes a single class name, not a compound selector; the first match in document order is
        ' clicked.
        wElement = driver.FindElementByClassName(CssClass)
        wElement.Click()
        Return 0
    End Function
    ''' <summary>
    ''' Click Link Couter
    ''' </summary>
    ''' <param name="strLink"></param>
    ''' <returns></returns>
    Public Function ClickOnWithLink(strLink As String) As Integer
        On Error Resume Next
        Dim wElement As IWebElement
        ' Needs the link's exact visible text.
        wElement = driver.FindElementByLinkText(strLink)
        wElement.Click()
        Return 0
    End Function
    ''' <summary>
    ''' Link Click Based On Class Name
    ''' </summary>
    ''' <param name="CssClass"></param>
    ''' <returns></returns>
    Public Function ClickOnCssMulClassLink(CssClass As String) As Integer
        On Error Resume Next
        Dim wElement As IWebElement
        ' Index 1 is the second element with this class. With fewer than two matches, the error is
        ' skipped and nothing is clicked.
        wElement = driver.FindElementsByClassName(CssClass)(1)
        wElement.Click()
        Return 0
    End Function
    ''' <summary>
    ''' Perform By Css Selector
    ''' </summary>
    ''' <param name="value2Search"></param>
    ''' <returns></returns>
    Public Function PerformLinkByCssSelector(value2Search As String) As Integer
        On Error Resume Next
        Dim wElement As IWebElement
        ' A missing element leaves wElement as Nothing, and the function returns 0 without
        ' clicking.
        wElement = driver.FindElement(By.CssSelector(value2Search))
        If IsNothing(wElement) Then
        Else
            wElement.Click()
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Switch to Tab
    ''' </summary>
    ''' <param name="tab"></param>
    ''' <returns></returns>
    Public Function SwitchToTab(tab As Integer) As Integer
        On Error Resume Next
        Dim windowHandle As String
        ' tab is a zero-based index into WindowHandles, so 1 is the second handle. An out-of-range
        ' index fails silently and the current window stays active.
        windowHandle = driver.WindowHandles.Item(tab).ToString
        If IsNothing(windowHandle) Then
        Else
            driver.SwitchTo().Window(windowHandle)
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Driver Session Check
    ''' </summary>
    ''' <returns></returns>
    Public Function sessionchecker() As Boolean
        ' Returns True only when the session id is gone. Otherwise it falls off the end and
        ' returns Boolean's default False, so callers go ahead when it returns False. A driver of
        ' Nothing makes this line throw.
        If driver.SessionId Is Nothing Then
            Return True
        End If
    End Function
    ''' <summary>
    ''' Enter Key Fire
    ''' </summary>
    ''' <param name="elementName">Config</param>
    Public Sub EnterKeyFire(elementName As String)
        On Error Resume Next
        ' Only the first element with this id receives Enter. When none exists, a message goes to
        ' the console.
        Dim wElementList As ReadOnlyCollection(Of IWebElement) = driver.FindElements(By.Id(elementName))
        If wElementList.Count > 0 Then
            wElementList(0).SendKeys(Keys.Enter)
        Else
            Console.WriteLine($"Element with Id '{elementName}' not found.")
        End If
    End Sub
    ''' <summary>
    ''' Clear Allkey
    ''' </summary>
    ''' <param name="elementName">Config</param>
    Public Sub clearallKeyFire(elementName As String)
        On Error Resume Next
        Dim clear As IWebElement
        clear = driver.FindElement(By.Id(elementName))
        ' Sends the WebDriver Clear key code as a keystroke instead of calling the element's Clear
        ' method.
        clear.SendKeys(Keys.Clear)
    End Sub
    ''' <summary>
    ''' BackSpace key press
    ''' </summary>
    ''' <param name="elementName"></param>
    Public Sub BackSpaceKeyFire(elementName As String)
        On Error Resume Next
        If sessionchecker() = False Then
            Dim backspace As IWebElement
            backspace = driver.FindElement(By.Id(elementName))
            If IsNothing(backspace) Then
            Else
                ' Removes one character to the left of the caret.
                backspace.SendKeys(Keys.Backspace)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Delete key press
    ''' </summary>
    ''' <param name="elementName"></param>
    Public Sub selectallKeyFire(elementName As String)
        On Error Resume Next
        Dim selectall As IWebElement
        selectall = driver.FindElement(By.Id(elementName))
        ' Sends one Delete keystroke, which removes one character to the right of the caret.
        selectall.SendKeys(Keys.Delete)
    End Sub
    ''' <summary>
    ''' Source Match Found Not Found
    ''' </summary>
    ''' <returns></returns>
    Public Function nomatchfound() As Boolean
        ' Searches the raw HTML source case-sensitively, so the text also matches inside
        ' attributes or scripts.
        If driver.PageSource.Contains("No Match Found") Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Conifg Element By xPath - Get Event List
    ''' </summary>
    ''' <param name="Element"></param>
    ''' <returns>List</returns>
    Public Function GetHtmlDocumentByxPath(Element As String) As List(Of IWebElement)
        On Error Resume Next
        ' If the lookup fails, the error is skipped and the function returns Nothing instead of a
        ' list.
        GetHtmlDocumentByxPath = driver.FindElements(By.XPath(Element)).ToList()

        Return GetHtmlDocumentByxPath
    End Function
    ''' <summary>
    ''' Config Html Data Based by HTML Get
    ''' </summary>
    ''' <param name="WELEMENT"></param>
    ''' <returns>Html</returns>
    Public Function GetHtmlDocumentFromMulti(WELEMENT As IWebElement) As String
        If Not WELEMENT Is Nothing Then
            ' innerHTML is the element's child markup, without the element's own tag.
            GetHtmlDocumentFromMulti = WELEMENT.GetAttribute("innerHTML")
            Return GetHtmlDocumentFromMulti
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Element to config - get List of Element
    ''' </summary>
    ''' <param name="Element"></param>
    ''' <returns>List</returns>
    Public Function GetHtmlDocuments(Element As String) As IList(Of IWebElement)
        GetHtmlDocuments = driver.FindElements(By.TagName(Element))
        ' Returns the list only when there are two or more matches. A page with exactly one such
        ' tag returns Nothing, just like a page with none.
        If GetHtmlDocuments.Count > 1 Then
            Return GetHtmlDocuments
        Else
            Return Nothing
        End If

    End Function
    ''' <summary>
    ''' Get Text for Element by Id
    ''' </summary>
    ''' <param name="ElementId">Config</param>
    ''' <returns></returns>
    Public Function GetTextById(ElementId As String) As String
        Dim driverStr As IWebElement
        ' Throws NoSuchElementException when no element has the id, so the "" branch is not
        ' reached in that case.
        driverStr = driver.FindElement(By.Id(ElementId))
        If Not driverStr Is Nothing Then
            Return driverStr.Text
        Else
            Return ""
        End If
    End Function

    Public Function GetClassTextbyId(ElementId As String) As String
        Dim driverStr As IWebElement
        driverStr = driver.FindElement(By.Id(ElementId))
        If Not driverStr Is Nothing Then
            ' Returns the raw class attribute; for example, an element with two classes gives "btn
            ' active".
            Return driverStr.GetAttribute("class")
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Element List - Get Tag Based Name
    ''' </summary>
    ''' <param name="Element"></param>
    ''' <returns>True/False</returns>
    Public Function CheckForControlByTagName(Element As String) As Boolean
        Dim wElement As IWebElement
        ' Reads the first element with this tag. If none is found, the exception reaches the
        ' caller; an element with empty visible text gives False.
        wElement = driver.FindElement(By.TagName(Element))
        If wElement.Text <> "" Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Searches inside each container in order and returns the match count of the first container
    ''' that has any. For example, containers with 0 and then 5 matches give 5; with no matches
    ''' anywhere the result is 0. An XPath starting with // searches the whole document, not the
    ''' container, so paths meant to stay inside it start with ./.
    ''' </summary>
    Public Function GetCountofPages(listofWebElement2Search As IList(Of IWebElement), xpathstring As String) As Integer
        For Each elements As IWebElement In listofWebElement2Search
            Dim listOfPagesElement = elements.FindElements(By.XPath(xpathstring))
            If listOfPagesElement IsNot Nothing Then
                If listOfPagesElement.Count > 0 Then
                    Return listOfPagesElement.Count
                End If
            End If
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Same search as GetCountofPages, but returns the matching elements of the first container
    ''' that has any, or Nothing.
    ''' </summary>
    Public Function GetPaginationItems(listofelements As IList(Of IWebElement), xpathString As String) As IList(Of IWebElement)
        For Each elements As IWebElement In listofelements
            Dim paginationElement = elements.FindElements(By.XPath(xpathString))
            If paginationElement IsNot Nothing Then
                If paginationElement.Count > 0 Then
                    Return paginationElement
                End If
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Element Xpath - Get Element Total Count
    ''' </summary>
    ''' <param name="Element"></param>
    ''' <returns>Count</returns>
    Public Function GetCountByxPath(Element As String) As Integer
        On Error Resume Next
        Dim wElements As IList(Of IWebElement)
        ' If the lookup fails, the error on Count is skipped too and the function returns 0.
        wElements = driver.FindElements(By.XPath(Element))
        Return wElements.Count
    End Function
    ''' <summary>
    ''' Css Class Click 
    ''' </summary>
    ''' <param name="Element">config</param>
    Public Sub PerformClickByCssClass(Element As String)
        On Error Resume Next
        Dim referenceElement As IWebElement
        ' ClassName takes one class; the first match is clicked, and a missing element is ignored.
        referenceElement = driver.FindElement(By.ClassName(Element))

        referenceElement.Click()
    End Sub
    ''' <summary>
    ''' Element Wait
    ''' </summary>
    ''' <param name="driver"></param>
    ''' <param name="xpath"></param>
    ''' <param name="timeoutInSeconds"></param>
    ''' <returns></returns>
    Public Function WaitForElementByXpath(ByVal driver As IWebDriver, ByVal xpath As String, ByVal timeoutInSeconds As Integer) As IWebElement
        ' Uses the driver passed in, not the field. By default the lambda is retried every half
        ' second while it throws NotFoundException; after timeoutInSeconds, a
        ' WebDriverTimeoutException reaches the caller.
        Dim wait As New WebDriverWait(driver, TimeSpan.FromSeconds(timeoutInSeconds))
        Return wait.Until(Function(d) d.FindElement(By.XPath(xpath)))
    End Function
    ''' <summary>
    ''' Drop Down Using Text by xPath
    ''' </summary>
    ''' <param name="ElementName"></param>
    ''' <param name="ElementValue"></param>
    ''' <returns></returns>
    Public Function PerformDropdownselectByTextByXPath(ElementName As String, ElementValue As String) As Integer
        On Error Resume Next
        Dim wElement As IWebElement
        ' Same as PerformDropdownselectByTextByName, but the select element is found by XPath.
        wElement = driver.FindElement(By.XPath(ElementName))
        Dim selectelement As SelectElement = New SelectElement(wElement)
        selectelement.SelectByText(ElementValue)
        Return 0
    End Function
    ''' <summary>
    ''' Get Text by Tag Name
    ''' </summary>
    ''' <param name="Body">Config</param>
    ''' <returns>Text</returns>
    Public Function GetContent(Body As String)
        On Error Resume Next
        Dim body1 As String
        ' Returns the visible text of the first element with this tag; passing "body" gives the
        ' page's whole visible text. On failure, body1 stays Nothing and Nothing is returned.
        body1 = driver.FindElementByTagName(Body).Text
        Return body1
    End Function

    ''' <summary>
    ''' Get List of Array
    ''' </summary>
    ''' <param name="Element"></param>
    ''' <returns></returns>
    Public Function GetArrayByxPath(Element As String) As String
        On Error Resume Next
        Dim GetArray As String
        Dim ListofArray As IList(Of IWebElement)
        ListofArray = driver.FindElements(By.XPath(Element))
        ' When DriverClose reports True, GetArray has not been assigned yet, so Nothing is
        ' returned.
        If DriverClose() = True Then

            Return GetArray

        End If
        ' The list is Nothing only if FindElements itself failed, which gives "". An empty list
        ' makes ListofArray(0) fail; that error is skipped and Nothing is returned. "" and Nothing
        ' therefore mark different failures.
        If ListofArray Is Nothing Then
            GetArray = ""
        Else
            GetArray = ListofArray(0).Text
        End If
        Return GetArray


    End Function
    ''' <summary>
    ''' Source Page Contains
    ''' </summary>
    ''' <returns>True/False</returns>
    Function PageSource_recentfilled() As Boolean
        PageSource_recentfilled = False
        ' Case-sensitive search of the raw HTML source.
        If driver.PageSource.Contains("Recently Filed") Then
            PageSource_recentfilled = True
        End If
    End Function

    ''' <summary>
    ''' Source Page Contains
    ''' </summary>
    ''' <returns>True/False</returns>
    Function PageSource_progressform() As Boolean
        PageSource_progressform = False
        ' The search text ends with a space, so the source must contain a space right after
        ' 'Forms'.
        If driver.PageSource.Contains("In-Progress Forms ") Then
            PageSource_progressform = True
        End If
    End Function

    ''' <summary>
    ''' Get Inner Text by XPath
    ''' </summary>
    ''' <param name="elementName"></param>
    ''' <returns></returns>
    Public Function getInnerTextbyXpath(elementName As String) As String
        Dim jsstring As String = ""
        Try
            ' With no session, the Try body is skipped and the function returns Nothing, not "".
            If sessionchecker() = False Then
                Dim wElementList As IList(Of IWebElement)
                wElementList = driver.FindElements(By.XPath(elementName))
                ' FindElements normally returns an empty list; this branch handles a list that is
                ' Nothing.
                If wElementList Is Nothing Then
                    blnChromeNothing = True
                    Exit Function
                Else
                    If wElementList.Count > 0 Then
                        ' Text is the rendered visible text of the first match. CSS case changes
                        ' and hidden content therefore affect what the PageSource_ checks compare.
                        getInnerTextbyXpath = wElementList(0).Text
                        Exit Function
                    Else
                        getInnerTextbyXpath = jsstring
                        Exit Function
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any WebDriver error sets the flag and gives "".
            blnChromeNothing = True
            getInnerTextbyXpath = jsstring
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Page Contains Data
    ''' </summary>
    ''' <returns>True/False</returns>
    Function PageSource_contains() As Boolean
        PageSource_contains = False
        ' Exact, case-sensitive comparison with the header's visible text. A lookup failure gives
        ' "" and therefore False.
        If getInnerTextbyXpath("//*[@id='steps-uid-0-p-1']/header[1]") = "COMPLETE ADDRESS OF THE TRANSFEREE" Then
            PageSource_contains = True
        End If
    End Function
    ''' <summary>
    ''' Page Contains Data
    ''' </summary>
    ''' <returns>True/false</returns>
    Function PageSource_contains1() As Boolean
        PageSource_contains1 = False
        ' Same check as PageSource_contains, on the header of the next step panel.
        If getInnerTextbyXpath("//*[@id='steps-uid-0-p-2']/header[1]") = "COMPLETE ADDRESS OF THE PROPERTY TRANSFERRED" Then
            PageSource_contains1 = True
        End If
    End Function
    ''' <summary>
    ''' Get Url
    ''' </summary>
    ''' <returns>URL</returns>
    Public Function Url() As String
        Try
            ' strWebbrowser picks the branch. A value such as Safari matches none and falls
            ' through to the final Return "".
            If strWebbrowser = "Chrome" Then
                ' Both process lists are counted machine-wide, so browser processes unrelated to
                ' this session still count as running.
                Dim chromeProcess As Process() = Process.GetProcessesByName("chrome")
                Dim chromedriverProcess As Process() = Process.GetProcessesByName("chromedriver")
                ' A missing session id means the session has ended: driver processes are killed
                ' and Quit is called before returning "".
                If (Me.driver.SessionId Is Nothing) Then
                    If strWebbrowser <> Nothing Then
                        DisposeForDriver(strWebbrowser)
                    End If
                    driver.Quit()
                    Return ""
                End If
                ' No chrome process at all: the flag is set and driver processes are killed.
                If chromeProcess.Length = 0 Then
                    blnChromeNothing = True
                    DisposeForDriver(strWebbrowser)
                    Return ""
                End If
                ' The browser is running but there is no chromedriver: the flag is set and nothing
                ' is killed.
                If chromedriverProcess.Length = 0 Then
                    blnChromeNothing = True
                    Return ""
                End If
                ' Exactly 20 processes named chrome is also treated as a failure and sets the
                ' flag; 19 or 21 pass this check.
                If chromeProcess.Length = 20 Then
                    blnChromeNothing = True
                    Return ""
                End If
                ' When DriverClose returns True, Exit Function returns Nothing rather than "".
                If DriverClose() = True Then
                    Exit Function
                Else
                    Return driver.Url
                End If
            ElseIf strWebbrowser = "FireFox" Then
                Dim firefoxProcess As Process() = Process.GetProcessesByName("firefox")
                Dim firefoxgecoProcess As Process() = Process.GetProcessesByName("geckodriver")
                ' The FireFox, Edge and IE branches run the same checks without setting the flag;
                ' for them, only the Catch below sets it.
                If (Me.driver.SessionId Is Nothing) Then
                    DisposeForDriver(strWebbrowser)
                    Return ""
                End If
                If firefoxProcess.Length = 0 Then
                    DisposeForDriver(strWebbrowser)
                    Return ""
                End If
                If firefoxgecoProcess.Length = 0 Then
                    Return ""
                End If
                Return driver.Url
            ElseIf strWebbrowser = "Edge" Then
                Dim EdgeProcess As Process() = Process.GetProcessesByName("msedge")
                Dim EdgedriverProcess As Process() = Process.GetProcessesByName("msedgedriver")
                If (Me.driver.SessionId Is Nothing) Then
                    DisposeForDriver(strWebbrowser)
                    Return ""
                End If
                If EdgeProcess.Length = 0 Then
                    DisposeForDriver(strWebbrowser)
                    Return ""
                End If
                If EdgedriverProcess.Length = 0 Then
                    Return ""
                End If
                Return driver.Url
            ElseIf strWebbrowser = "IE" Then
                Dim ieProcess As Process() = Process.GetProcessesByName("iexplore")
                Dim iedriverProcess As Process() = Process.GetProcessesByName("IEDriverServer")
                If (Me.driver.SessionId Is Nothing) Then
                    DisposeForDriver(strWebbrowser)
                    Return ""
                End If
                If ieProcess.Length = 0 Then
                    DisposeForDriver(strWebbrowser)
                    Return ""
                End If
                If iedriverProcess.Length = 0 Then
                    Return ""
                End If
                Return driver.Url
            End If
            Return ""
        Catch ex As Exception
            ' Any exception, such as a lost connection to the driver, kills the driver processes
            ' for strWebbrowser and sets the flag.
            Me.DisposeForDriver(strWebbrowser)
            blnChromeNothing = True
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Driver Close
    ''' </summary>
    ''' <returns>True/False</returns>
    Public Function DriverClose() As Boolean
        DriverClose = False
        On Error Resume Next
        ' True only when PageSource equals this exact message text. Any error while reading
        ' PageSource is skipped and the result stays False.
        If driver.PageSource = "Function evaluation disabled because a previous function evaluation timed out. You must continue execution to reenable function evaluation." Then
            DriverClose = True
            Exit Function
        Else
        End If
    End Function

    ''' <summary>
    ''' Page Contains
    ''' </summary>
    ''' <returns>True/False</returns>
    Function PageSource_containstenant() As Boolean
        PageSource_containstenant = False
        ' Same header position as PageSource_contains, told apart only by its text.
        If getInnerTextbyXpath("//*[@id='steps-uid-0-p-1']/header[1]") = "COMPLETE ADDRESS OF THE TENANT/LESSEE/PAYER" Then
            PageSource_containstenant = True
        End If
    End Function
    ''' <summary>
    ''' Page Contains Let Method
    ''' </summary>
    ''' <returns>True/False</returns>
    Function PageSource_containsletout() As Boolean
        PageSource_containsletout = False
        If getInnerTextbyXpath("//*[@id='steps-uid-0-p-2']/header[1]") = "COMPLETE ADDRESS OF PROPERTY LETOUT" Then
            PageSource_containsletout = True
        End If
    End Function
    ''' <summary>
    ''' Page Contains Data
    ''' </summary>
    ''' <returns>True/False</returns>
    Function PageSource_containsnature() As Boolean
        PageSource_containsnature = False
        ' An absolute XPath from html downward, so any layout change above this label gives "" and
        ' therefore False.
        If getInnerTextbyXpath("/html/body/div[2]/div[2]/div[2]/div[2]/div/section/div/form/div/div[2]/section[3]/div[1]/label") = "Nature of Payment*" Then
            PageSource_containsnature = True
        End If
    End Function
    ''' <summary>
    ''' Page Contains Deduct Address
    ''' </summary>
    ''' <returns>True/False</returns>
    Function PageSource_containspayer() As Boolean
        PageSource_containspayer = False
        ' Same kind of absolute path as PageSource_containsnature, pointing at the first header of
        ' the second section.
        If getInnerTextbyXpath("/html/body/div[2]/div[2]/div[2]/div[2]/div/section/div/form/div/div[2]/section[2]/header[1]") = "COMPLETE ADDRESS OF THE PAYER/DEDUCTOR" Then
            PageSource_containspayer = True
        End If
    End Function
    ''' <summary>
    ''' Disposes The Driver Async
    ''' </summary>
    ''' <returns></returns>
    Public Async Function DisposeForDriverAsync() As Task
        ' The delay makes the method return to its caller at once, so the cleanup below runs on a
        ' continuation. A caller that does not await it carries on before the cleanup happens.
        Await Task.Delay(10) ' Delay to prevent blocking
        Try
            ' Temp folders are removed before any process is killed, so a folder still held by a
            ' running browser is skipped by DeleteScopeDirectory.
            DeleteScopeDirectory()
        Catch ex As Exception

        End Try
        ' Kills every chromedriver process on the machine, whatever browser this instance was
        ' built for.
        Dim chromeProcess As Process() = Process.GetProcessesByName("chromedriver")
        For Each proc As Process In chromeProcess
            Try
                proc.Kill()
            Catch ex As Exception

            End Try
        Next

        Try
            If Me.driver IsNot Nothing Then
                ' Close shuts the current window, and Quit below ends the whole session. Each has
                ' its own Try, so a failure in one still lets the next run.
                Me.driver.Close()
            End If
        Catch ex As Exception

        End Try

        Try
            If Me.driver IsNot Nothing Then
                Me.driver.Quit()
            End If
        Catch ex As Exception

        End Try
        Try
            If Me.services IsNot Nothing Then
                ' services is set only by the parameterless constructor, so for instances built by
                ' the other constructors this step does nothing.
                Me.services.Dispose()
            End If
        Catch ex As Exception

        End Try
    End Function
End Class
