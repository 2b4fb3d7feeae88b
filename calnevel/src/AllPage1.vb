''' <summary>
''' Drives a WebBrowser control that the class creates and owns: it loads pages, fills inputs, picks
''' list options, clicks links, rows and elements, submits forms and turns table markup into
''' delimited text. Each public method that touches the page first spins on isworking while calling
''' Application.DoEvents, which pumps the message queue so the browser can keep loading and raise
''' its events on the same thread. The Navigating handler sets _isr and the DocumentCompleted
''' handler clears it once the main document has loaded, optionally ignoring a set number of early
''' completions when redirect is on. Callers issue calls one after another from the UI thread, and
''' each call acts on whatever page the previous call left loaded.
''' </summary>
Public Class AllPage1
    ''' <summary>
    ''' Created in each constructor with both event handlers attached; the shown code never places
    ''' it on a form.
    ''' </summary>
    Public Webbrowser1 As System.Windows.Forms.WebBrowser
    ''' <summary>
    ''' Becomes True in the Navigating handler and returns to False only when DocumentCompleted
    ''' fires for the browser's own current path, so isworking keeps reporting busy between those
    ''' two events.
    ''' </summary>
    Public _isr As Boolean
    ''' <summary>
    ''' When True, DocumentCompleted ignores its first redirectcount events before it may clear
    ''' _isr.
    ''' </summary>
    Public redirect As Boolean
    Public redirectcount As Integer
    ''' <summary>
    ''' Counts the completions already ignored under redirect; no shown method resets it, so the
    ''' skipping covers only the first redirectcount completions over the object's life.
    ''' </summary>
    Public count As Integer
    ''' <summary>
    ''' count is not assigned here, so it starts at the Integer default of 0, the same as in the
    ''' other constructor.
    ''' </summary>
    Public Sub New()
        Webbrowser1 = New System.Windows.Forms.WebBrowser
        AddHandler Webbrowser1.Navigating, AddressOf WebBrowser1_Navigating

        AddHandler Webbrowser1.DocumentCompleted, AddressOf wb_DocumentCompleted
        redirect = False
        redirectcount = 0
    End Sub
    ''' <summary>
    ''' redirectcount1 is the number of DocumentCompleted events to ignore when redirect1 is True.
    ''' </summary>
    Public Sub New(ByVal redirect1 As Boolean, ByVal redirectcount1 As Integer)
        Webbrowser1 = New System.Windows.Forms.WebBrowser
        AddHandler Webbrowser1.Navigating, AddressOf WebBrowser1_Navigating

        AddHandler Webbrowser1.DocumentCompleted, AddressOf wb_DocumentCompleted
        count = 0
        redirect = redirect1
        redirectcount = redirectcount1
    End Sub
    ''' <summary>
    ''' A browser that has never navigated is reported idle, so the first navigateToWebPage call
    ''' does not wait forever on a page that will never load.
    ''' </summary>
    Private Function checkbusy() As Boolean
        If Webbrowser1.ReadyState = WebBrowserReadyState.Uninitialized Then
            Return False
        ElseIf Webbrowser1.ReadyState <> WebBrowserReadyState.Complete Then
            Return True
        ElseIf Webbrowser1.IsBusy Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' The browser state alone is not enough: ReadyState can read Complete between a redirect and
    ''' the next Navigating, so the _isr flag covers that gap.
    ''' </summary>
    Public Function isworking() As Boolean
        If (checkbusy()) Then
            Return True
        Else
            Return _isr
        End If

    End Function


    Public Sub navigateToWebPage(ByVal url1 As String)
        ' DoEvents lets the browser's own events run on this thread; without it the loop would
        ' never see _isr cleared and would hang.
        While (isworking())
            Application.DoEvents()
        End While
        ' Navigate raises Navigating, which sets _isr, so the next waiting method blocks until
        ' this page finishes.
        Webbrowser1.Navigate(url1)
    End Sub


    Public Sub setboastate1(ByVal state1 As String)
        While (isworking())
            Application.DoEvents()
        End While
        ' A page without an element whose id is "state" is left unchanged instead of making
        ' setattributebyid fail on a missing element.
        If Webbrowser1.Document.GetElementById("state") Is Nothing Then
            Return
        End If

        setattributebyid("state", "value", state1)
    End Sub

    Private Sub wb_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)

        If redirect Then

            ' With redirectcount 2, the first two completions only raise count to 1 and then 2,
            ' and the third may clear _isr.
            If count < redirectcount Then

                count = count + 1
                Return
            End If
            ' sender.url is late-bound because sender is typed Object. Frames raise
            ' DocumentCompleted with their own Url, so comparing AbsolutePath with the browser's
            ' current Url lets only the main document clear _isr. The query string is not
            ' compared.
            If sender Is Webbrowser1 AndAlso sender.url.absolutepath = e.Url.AbsolutePath Then
                _isr = False
            End If

        Else
            If sender Is Webbrowser1 AndAlso sender.url.absolutepath = e.Url.AbsolutePath Then
                _isr = False
            End If

        End If


    End Sub

    Private Sub WebBrowser1_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs)

        ' Runs for every navigation the page starts, including clicks and form submits, which
        ' makes the methods that follow wait for that page.
        _isr = True
    End Sub

    Public Sub clickelementbyinnertext(ByVal innertext As String)
        While (isworking())
            Application.DoEvents()
        End While

        Dim l_element As HtmlElement

        ' Document.All lists elements in document order with ancestors first, so the first exact
        ' match is the outermost element whose whole InnerText equals the target.
        For l_index As Integer = 0 To Webbrowser1.Document.All.Count - 1
            l_element = Webbrowser1.Document.All(l_index)
            If Not l_element.TagName Is Nothing Then
                If l_element.InnerText = innertext Then
                    l_element.InvokeMember("click")
                    Return
                End If
            End If

        Next
    End Sub
    Public Sub clickelementbyinnertextcontains(ByVal innertext As String)
        While (isworking())
            Application.DoEvents()
        End While

        Dim l_element As HtmlElement

        ' Because an ancestor's InnerText includes its children's text, the first hit here is the
        ' outermost element whose text contains the target, which may be a container rather than
        ' the link or button itself.
        For l_index As Integer = 0 To Webbrowser1.Document.All.Count - 1
            l_element = Webbrowser1.Document.All(l_index)
            If Not l_element.TagName Is Nothing Then
                If Not l_element.InnerText Is Nothing AndAlso l_element.InnerText.Contains(innertext) Then
                    l_element.InvokeMember("click")
                    Return
                End If
            End If

        Next
    End Sub


    Public Sub clickelementbyid(ByVal id As String)

        While (isworking())
            Application.DoEvents()
        End While


        ' GetElementById returns Nothing when no element has this id, and the call on it then
        ' throws NullReferenceException.
        Webbrowser1.Document.GetElementById(id).InvokeMember("click")
    End Sub

    Public Sub setattributebyid(ByVal id As String, ByVal attribute1 As String, ByVal value1 As String)
        While (isworking())
            Application.DoEvents()
        End While

        Webbrowser1.Document.GetElementById(id).SetAttribute(attribute1, value1)

    End Sub
    Public Sub setTextboxTextByName(ByVal name As String, ByVal value1 As String)
        While (isworking())
            Application.DoEvents()
        End While

        Dim l_element As HtmlElement

        For l_index As Integer = 0 To Webbrowser1.Document.All.Count - 1
            l_element = Webbrowser1.Document.All(l_index)
            If Not l_element.TagName Is Nothing Then
                ' The tag is compared ignoring case but the name is compared exactly. Only the
                ' first matching INPUT is written.
                If l_element.TagName.ToUpper() = "INPUT" AndAlso l_element.Name = name Then
                    l_element.InnerText = value1
                    Return
                End If
            End If
        Next
    End Sub

    Public Sub setTextBoxTextByID(ByVal id As String, ByVal text1 As String)
        While (isworking())
            Application.DoEvents()
        End While

        Webbrowser1.Document.GetElementById(id).InnerText = text1

    End Sub
    Public Sub clickLinkBylast4digits(ByVal accountnumber As String)
        While (isworking())
            Application.DoEvents()
        End While
        Dim l_text1 = ""
        Dim l_accountno As String = accountnumber
        Dim l_value = ""
        Dim l_subaccno = ""

        ' Every matching link is clicked because the loop does not stop after a hit. Links whose
        ' InnerHtml is 4 characters or shorter are skipped.
        For findex As Integer = 0 To Webbrowser1.Document.Links.Count - 1
            l_text1 = Webbrowser1.Document.Links(findex).InnerHtml
            If Not l_text1 Is Nothing Then
                If l_text1.Length > 4 Then
                    ' For accountnumber "123456789" this gives "6789", which matches a link ending
                    ' in "XX6789". An accountnumber shorter than 4 characters makes Substring
                    ' throw.
                    l_value = l_accountno.Substring(l_accountno.Length - 4, 4)
                    l_subaccno = l_text1.Substring(l_text1.Length - 4, 4)
                    If l_value = l_subaccno Then

                        Webbrowser1.Document.Links(findex).InvokeMember("click")
                    End If

                End If

            End If

        Next

    End Sub
    Public Sub clickLinkBylast4digits(ByVal accountnumber As String, ByVal noofDigits As Integer)
        While (isworking())
            Application.DoEvents()
        End While
        Dim l_text1 = ""
        Dim l_accountno As String = accountnumber
        Dim l_value = ""
        Dim l_subaccno = ""

        For findex As Integer = 0 To Webbrowser1.Document.Links.Count - 1
            l_text1 = Trim(Webbrowser1.Document.Links(findex).InnerText)
            If Not l_text1 Is Nothing Then
                If l_text1.Length > 4 Then
                    l_value = l_accountno.Substring(l_accountno.Length - 4, 4)
                    ' The 4 compared characters start noofDigits from the end of the trimmed text:
                    ' for "A/c 6789 SB" (length 11) and noofDigits 7 they start at index 4 and
                    ' give "6789". A noofDigits below 4 or above the text length makes Substring
                    ' throw.
                    l_subaccno = l_text1.Substring(l_text1.Length - noofDigits, 4)
                    If l_value = l_subaccno Then

                        Webbrowser1.Document.Links(findex).InvokeMember("click")
                    End If

                End If

            End If

        Next

    End Sub
    Public Sub clickElementByName(ByVal name1 As String)
        While (isworking())
            Application.DoEvents()
        End While
        Dim l_element As HtmlElement

        For l_index As Integer = 0 To Webbrowser1.Document.All.Count - 1
            l_element = Webbrowser1.Document.All(l_index)
            If Not l_element.TagName Is Nothing Then
                ' Both names are upper-cased, so the match ignores case, and only the first
                ' element in document order is clicked.
                If l_element.Name.ToUpper() = name1.ToUpper() Then
                    l_element.InvokeMember("click")
                    Return
                End If
            End If
        Next
    End Sub
    Public Sub setAttributeByName(ByVal name1 As String, ByVal attribute1 As String, ByVal value As String)
        While (isworking())
            Application.DoEvents()
        End While
        Dim l_element As HtmlElement

        For l_index As Integer = 0 To Webbrowser1.Document.All.Count - 1
            l_element = Webbrowser1.Document.All(l_index)
            If Not l_element.TagName Is Nothing Then
                ' The match is against the name attribute, ignoring case. Only the first
                ' element with that name is changed.
                If l_element.Name.ToUpper() = name1.ToUpper() Then
                    l_element.SetAttribute(attribute1, value)
                    Return
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The day, month and year come from pastmonths back. The day is zero-padded and the month is
    ''' not: day 7, month 3 gives "07-3-yyyy", or "3-07-yyyy" for "US".
    ''' </summary>
    Public Sub setdateTextBoxByID(ByVal id As String, ByVal format As String, ByVal pastmonths As Integer)
        While (isworking())
            Application.DoEvents()
        End While
        ' AddMonths keeps the day when it can and otherwise uses the last day of the target month,
        ' so 31 May with pastmonths 3 gives the end of February.
        Dim past1 As DateTime = DateTime.Now.AddMonths(-pastmonths)
        Dim dd = past1.Day.ToString()
        If dd.Length < 2 Then
            dd = "0" & dd
        End If

        Dim mm = past1.Month.ToString()
        Dim yyyy = past1.Year.ToString()
        Dim value1 As String = dd & "-" & mm & "-" & yyyy
        ' Only the exact, case-sensitive string "US" selects month-first; any other format gives
        ' day-first.
        If (format = "US") Then
            value1 = mm & "-" & dd & "-" & yyyy
        End If
        Webbrowser1.Document.GetElementById(id).InnerText = value1

    End Sub
    Public Sub setdateTextBoxByName(ByVal name As String, ByVal format As String, ByVal pastmonths As Integer)
        While (isworking())
            Application.DoEvents()
        End While
        Dim past1 As DateTime = DateTime.Now.AddMonths(-pastmonths)
        Dim dd = past1.Day.ToString()
        If dd.Length < 2 Then
            dd = "0" & dd
        End If

        Dim mm = past1.Month.ToString()
        Dim yyyy = past1.Year.ToString()
        Dim value1 As String = dd & "-" & mm & "-" & yyyy
        If (format = "US") Then
            value1 = mm & "-" & dd & "-" & yyyy
        End If
        ' The date goes to the first INPUT with this name, found by setTextboxTextByName.
        setTextboxTextByName(name, value1)

    End Sub
    Public Sub setRedirectToTrue()

        ' Waiting first lets a load that is already running finish under the old setting before
        ' the flag changes how DocumentCompleted is counted.
        While (isworking())
            Application.DoEvents()
        End While
        redirect = True

    End Sub
    Public Sub setRedirectToFalse()
        While (isworking())
            Application.DoEvents()
        End While
        redirect = False

    End Sub
    Public Function getTableTextByIndex(ByVal index1 As Integer) As String
        While (isworking())
            Application.DoEvents()
        End While

        ' index1 is zero-based over the page's tables in document order. The result is the table's
        ' markup, not its text.
        Return Webbrowser1.Document.GetElementsByTagName("Table")(index1).InnerHtml

    End Function

    Public Sub clickLinkByIndex(ByVal index1 As Integer)
        While (isworking())
            Application.DoEvents()
        End While
        Webbrowser1.Document.Links(index1).InvokeMember("click")

    End Sub

    Public Sub submitFormByName(ByVal id As String)
        While (isworking())
            Application.DoEvents()
        End While
        ' The string is used as a key into the Forms collection, which matches it against the
        ' forms' name or id.
        Webbrowser1.Document.Forms(id).InvokeMember("submit")

    End Sub
    Public Sub submitFormByIndex(ByVal index1 As Integer)
        While (isworking())
            Application.DoEvents()
        End While
        Webbrowser1.Document.Forms(index1).InvokeMember("submit")

    End Sub

    Public Function parseTable(ByVal index1 As Integer) As String
        While (isworking())
            Application.DoEvents()
        End While
        Dim l_html = ""
        Dim l_text1 = ""

        ' The scan that follows looks for "<TR", "</TR>", "<TD" and "</TD>" with case-sensitive
        ' IndexOf, so rows and cells written in lower case are not found.
        l_text1 = Webbrowser1.Document.GetElementsByTagName("Table")(index1).InnerHtml



        Dim strIndex As Integer = 0 'Loops through the input string
        Dim row1 As String = "" 'Will contain the one full row of data from HTML table
        Dim startTR As Integer = 0
        Try
            While strIndex > -1
                strIndex = l_text1.IndexOf("<TR", strIndex)
                If strIndex = -1 Then Exit While

                ' startTR points at the ">" that closes the row's opening tag, so each row passed
                ' on begins with ">" and includes its closing "</TR>".
                strIndex = l_text1.IndexOf(">", strIndex + 1) 'Get the next index of character >
                startTR = strIndex

                strIndex = l_text1.IndexOf("</TR>", strIndex + 1) + 5
                row1 = l_text1.Substring(startTR, strIndex - startTR)

                'We have one row from HTML table where we need to parse column data from

                If row1.IndexOf("<TD", row1.IndexOf("<TD") + 1) > 0 Then
                    ' Rows are joined with "~" and getvalue1 joins cells with "^", so two rows
                    ' give "a^b~c^d~" with a trailing "~".
                    l_html += getvalue1(row1) + "~"
                End If
                startTR = strIndex

                strIndex += 1

                If strIndex = -1 Or strIndex = 0 Then Exit While

            End While
        Catch ex As Exception
            ' Any failure in the scan, such as a row missing its "</TR>", ends parsing and returns
            ' the rows already gathered.
            Return l_html


        End Try


        Return l_html


    End Function


    Public Function getvalue1(ByVal str1 As String) As String
        Dim strIndex As Integer = 0
        Dim cells1 As String = ""

        Dim intRowValue As Integer = 0
        Dim startTR As Integer = 0


        While strIndex > -1
            ' For the row "><TD>a</TD><TD>b</TD></TR>" the first cell's text lies between index 5
            ' and "</TD>" at 6, giving "a"; the search resumes after that and yields "b", so the
            ' result is "a^b". Any markup inside a cell is kept as it is.
            strIndex = str1.IndexOf("<TD", startTR + 1)
            If strIndex = -1 Then Exit While
            strIndex = str1.IndexOf(">", strIndex + 1)
            startTR = strIndex
            strIndex = str1.IndexOf("</TD>", strIndex + 1)
            If intRowValue = 0 Then
                cells1 += str1.Substring(startTR + 1, strIndex - startTR - 1)
            Else
                cells1 += "^" + str1.Substring(startTR + 1, strIndex - startTR - 1)
            End If
            startTR = strIndex
            intRowValue += 1


        End While
        Return cells1
    End Function

    Public Function getlastvalue(ByVal str1 As String)
        Dim strIndex As Integer = 0
        Dim cells1 As String = ""

        Dim startTR As Integer = 0

        ' Only the last "<TR" in the markup is parsed, and its cells come back "^"-joined by
        ' getvalue1; markup without "<TR" returns an empty string.
        strIndex = str1.LastIndexOf("<TR") 'Get the index of the last <TR in str1
        If strIndex = -1 Then Return cells1



        strIndex = str1.IndexOf(">", strIndex + 1) 'Get the next index of character >
        startTR = strIndex

        strIndex = str1.IndexOf("</TR>", strIndex + 1) + 5

        'We have one row from HTML table where we need to parse column data from
        cells1 = getvalue1(str1.Substring(startTR, strIndex - startTR))
        startTR = strIndex



        Return cells1
    End Function


    Public Sub clickLinkByInnerHTML(ByVal innerhtml1 As String)
        While (isworking())
            Application.DoEvents()
        End While

        For index As Integer = 0 To Webbrowser1.Document.Links.Count - 1

            ' Each link whose InnerHtml contains the text is clicked, not just the first.
            If (Webbrowser1.Document.Links(index).InnerHtml.Contains(innerhtml1)) Then
                Webbrowser1.Document.Links(index).InvokeMember("click")
            End If
        Next

    End Sub
    Public Sub axisoperativeAccounts(ByVal accountNumber As String)
        While (isworking())
            Application.DoEvents()
        End While

        Dim l_element As HtmlElement


        For index As Integer = 0 To Webbrowser1.Document.All.Count - 1
            l_element = Webbrowser1.Document.All(index)
            If Not l_element.TagName Is Nothing Then
                If l_element.Name = "userAccountIndex" Then
                    Dim l_StrAccountNo As String = ""
                    Dim l_accountindex As Integer = 0
                    ' The OPTION items of each element named "userAccountIndex" are searched for
                    ' one whose text contains the account number. The matching option's value is
                    ' copied into the element's value attribute, and Exit For leaves only this
                    ' inner loop.
                    For pindex As Integer = 0 To l_element.GetElementsByTagName("OPTION").Count - 1
                        l_StrAccountNo = l_element.GetElementsByTagName("OPTION")(pindex).InnerText
                        If l_StrAccountNo.Contains(accountNumber) Then


                            ' l_accountindex is an Integer, so the option's value string is
                            ' converted implicitly and a non-numeric value throws
                            ' InvalidCastException.
                            l_accountindex = l_element.GetElementsByTagName("OPTION")(pindex).GetAttribute("value")
                            l_element.SetAttribute("value", l_accountindex)
                            Exit For

                        End If
                    Next

                End If
            End If

        Next

    End Sub
    Public Sub axisNotOperativeAccounts(ByVal accountNumber As String)
        While (isworking())
            Application.DoEvents()
        End While

        Dim l_element As HtmlElement


        For index As Integer = 0 To Webbrowser1.Document.All.Count - 1
            l_element = Webbrowser1.Document.All(index)
            If Not l_element.TagName Is Nothing Then
                If l_element.Name = "userAccountIndex" Then
                    Dim l_StrAccountNo As String = ""
                    Dim l_accountindex As Integer = 0
                    For pindex As Integer = 0 To l_element.GetElementsByTagName("OPTION").Count - 1
                        l_StrAccountNo = l_element.GetElementsByTagName("OPTION")(pindex).InnerText
                        If l_StrAccountNo.Contains(accountNumber) Then


                            l_accountindex = l_element.GetElementsByTagName("OPTION")(pindex).GetAttribute("value")
                            l_element.SetAttribute("value", l_accountindex)
                            Exit For

                        End If
                    Next
                End If
                While (isworking())
                    Application.DoEvents()
                End While
                ' The method returns at the first element named "Options.SelectList", so a
                ' "userAccountIndex" element that comes after it in document order is never
                ' reached.
                If l_element.Name = "Options.SelectList" Then

                    l_element.SetAttribute("value", "Option.Accounts.QuerySelection")
                    Return
                End If




            End If

        Next

    End Sub


    Public Sub clickTableRowByInnerHTML(ByVal accountnumber As String)
        While (isworking())
            Application.DoEvents()
        End While

        Dim l_text1 = ""
        For index As Integer = 0 To Webbrowser1.Document.GetElementsByTagName("tr").Count - 1

            If (Webbrowser1.Document.GetElementsByTagName("tr")(index).InnerHtml.Contains(accountnumber)) Then
                l_text1 = Webbrowser1.Document.GetElementsByTagName("tr")(index).InnerHtml
                ' These substring checks are case-sensitive and look at the row's whole markup, so
                ' a row containing "tr" or "DIV" anywhere, such as a row that holds a nested
                ' table, is not clicked. Every other matching row is clicked.
                If Not l_text1.Contains("tr") AndAlso Not l_text1.Contains("DIV") Then
                    Webbrowser1.Document.GetElementsByTagName("tr")(index).InvokeMember("click")
                End If


            End If
        Next

    End Sub
    Public Sub clickLinkByInnerHTML2(ByVal acctid As String, ByVal limit1 As Integer, ByVal innerhtml1 As String)
        While (isworking())
            Application.DoEvents()
        End While


        For index As Integer = 0 To Webbrowser1.Document.Links.Count - 1


            If (Webbrowser1.Document.Links(index).InnerHtml.Contains(acctid)) Then
                ' The window runs from the link holding acctid through limit1 more links: with
                ' acctid at link 3 and limit1 2, links 3, 4 and 5 are checked. If none of them
                ' matches, the outer loop goes on to the next link holding acctid.
                For pindex As Integer = index To index + limit1
                    If (Webbrowser1.Document.Links(pindex).InnerHtml.Contains(innerhtml1)) Then
                        Webbrowser1.Document.Links(pindex).InvokeMember("click")
                        Return
                    End If
                Next

            End If


        Next

    End Sub


End Class
