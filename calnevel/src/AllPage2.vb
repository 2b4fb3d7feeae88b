''' <summary>
''' Drives a WebBrowser control through web pages one step at a time: it navigates, waits for the
''' page to load, then finds elements by id, name, inner text or index so it can fill in values,
''' click, submit forms or read table HTML. Most public methods first loop on DoEvents until
''' isworking is false. That check combines the control's ready state with the _isr flag, which the
''' Navigating handler sets and the DocumentCompleted handler clears once the completed URL's path
''' matches the browser's own. parseTable, getvalue1 and getlastvalue turn table HTML into text,
''' with "~" between rows and "^" between cells.
''' </summary>
Public Class AllPage2
    ''' <summary>
    ''' The control that every method reads and drives; it is either supplied by the caller or
    ''' created by the second constructor.
    ''' </summary>
    Public Webbrowser1 As WebBrowser
    ''' <summary>
    ''' Set to true by any Navigating event and cleared only by a DocumentCompleted whose path
    ''' matches; isworking reports it once the ready-state check passes.
    ''' </summary>
    Public _isr As Boolean
    ''' <summary>
    ''' When true, DocumentCompleted only counts completions until count reaches redirectcount, and
    ''' only after that may it clear _isr.
    ''' </summary>
    Public redirect As Boolean
    Public redirectcount As Integer
    ''' <summary>
    ''' The number of completions counted while redirect is on; it only goes up, and nothing in this
    ''' class resets it after construction.
    ''' </summary>
    Public count As Integer

    ''' <summary>
    ''' Attaches to an existing control, so both handlers also see navigations started elsewhere;
    ''' redirect starts off and count keeps its default of 0.
    ''' </summary>
    Public Sub New(ByVal wb1 As WebBrowser)
        Me.Webbrowser1 = wb1
        AddHandler Webbrowser1.Navigating, AddressOf WebBrowser1_Navigating
        AddHandler Webbrowser1.DocumentCompleted, AddressOf wb_DocumentCompleted
        Me.redirect = False
        Me.redirectcount = 0

    End Sub
    ''' <summary>
    ''' Creates its own WebBrowser with the given redirect settings; with redirect1 True and
    ''' redirectcount1 2, the first two completions raise count to 2, and only the third, if its
    ''' path matches, clears _isr.
    ''' </summary>
    Public Sub New(ByVal redirect1 As Boolean, ByVal redirectcount1 As Integer)
        Me.Webbrowser1 = New WebBrowser
        AddHandler Webbrowser1.Navigating, AddressOf WebBrowser1_Navigating
        AddHandler Webbrowser1.DocumentCompleted, AddressOf wb_DocumentCompleted
        count = 0
        Me.redirect = redirect1
        Me.redirectcount = redirectcount1

    End Sub

    ''' <summary>
    ''' Uninitialized counts as idle, so the first navigation on a fresh control does not wait
    ''' forever; any state other than Complete, or IsBusy, counts as still loading.
    ''' </summary>
    Private Function checkbusy() As Boolean

        If Webbrowser1.ReadyState = WebBrowserReadyState.Uninitialized Then Return False
        If Webbrowser1.ReadyState <> WebBrowserReadyState.Complete Then Return True 'Loading...
        If Webbrowser1.IsBusy Then Return True 'Loading...
        Return False

    End Function

    ''' <summary>
    ''' Reports busy while the control is loading, and after that whether a navigation is still
    ''' waiting for its matching completion.
    ''' </summary>
    Public Function isworking() As Boolean
        If checkbusy() Then Return True
        Return _isr

    End Function

    ''' <summary>
    ''' Waits for the previous page to settle, then returns right after calling Navigate; the wait
    ''' loop at the start of the next call is what waits for the new page.
    ''' </summary>
    Public Sub navigateToWebPage(ByVal url1 As String)
        ' DoEvents pumps messages on this thread so the browser can raise its events and run both
        ' handlers; without it the flag and the ready state would never change.
        While Me.isworking
            System.Windows.Forms.Application.DoEvents()
        End While
        Webbrowser1.Navigate(url1)

    End Sub

    ''' <summary>
    ''' Returns silently when the page has no "state" element; otherwise setattributebyid sets its
    ''' value.
    ''' </summary>
    Public Sub setboastate1(ByVal state1 As String)
        Do While isworking()
            Application.DoEvents()
        Loop
        If Webbrowser1.Document.GetElementById("state") Is Nothing Then Exit Sub
        setattributebyid("state", "value", state1)
    End Sub

    ''' <summary>
    ''' Handles the completion of the top page and of any frame; sender is typed as Object, so
    ''' sender.url is a late-bound call that needs Option Strict Off.
    ''' </summary>
    Private Sub wb_DocumentCompleted(ByVal sender As Object, ByVal e As WebBrowserDocumentCompletedEventArgs)


        If redirect = True Then
            ' Until count reaches redirectcount, each completion is only counted and the path
            ' check is skipped.
            If count < redirectcount Then

                count = count + 1

            Else
                ' Only AbsolutePath is compared, so the host and query are ignored: "/a/b?x=1" and
                ' "/a/b?x=2" count as the same page.
                If sender Is Webbrowser1 AndAlso sender.url.absolutepath = CType(e.Url _
             , Uri).AbsolutePath Then
                    _isr = False

                End If

            End If
        Else
            If sender Is Webbrowser1 AndAlso sender.url.absolutepath = CType(e.Url _
             , Uri).AbsolutePath Then
                _isr = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Every navigation, including frame loads and ones started by clicks, marks the browser as
    ''' working, so a click followed by any waiting method blocks until a matching completion
    ''' arrives.
    ''' </summary>
    Private Sub WebBrowser1_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs)

        _isr = True

    End Sub

    ''' <summary>
    ''' Elements are checked in Document.All order, so an ancestor whose InnerText contains the text
    ''' comes before the element that holds it; only the first match is clicked.
    ''' </summary>
    Public Sub clickelementbyinnertext(ByVal innertext As String)
        Dim h As HtmlElement

        While isworking()
            System.Windows.Forms.Application.DoEvents()
        End While

        For index As Integer = 0 To Webbrowser1.Document.All.Count - 1
            h = Webbrowser1.Document.All(index)
            If h.TagName Is Nothing = False Then
                If h.InnerText Is Nothing = False AndAlso h.InnerText.Contains(innertext) Then
                    h.InvokeMember("click")
                    Exit Sub
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Every tr whose HTML contains the account number and passes the filter is clicked, not just
    ''' the first; each message box blocks until it is dismissed.
    ''' </summary>
    Public Sub clicktableindex(ByVal accountnumber As String)

        While isworking()
            System.Windows.Forms.Application.DoEvents()
        End While
        Dim innerstring As String = ""
        MsgBox(Me.Webbrowser1.Document.GetElementsByTagName("tr").Count)
        For index As Integer = 0 To Me.Webbrowser1.Document.GetElementsByTagName("tr").Count - 1
            If Me.Webbrowser1.Document.GetElementsByTagName("tr")(index).InnerHtml.Contains(accountnumber) Then
                innerstring = Me.Webbrowser1.Document.GetElementsByTagName("tr")(index).InnerHtml
                ' Both checks are case-sensitive, exactly as written: lower-case "tr" and
                ' upper-case "DIV".
                If (innerstring.Contains("tr") = False _
                        AndAlso innerstring.Contains("DIV") = False) Then
                    MsgBox(Me.Webbrowser1.Document.GetElementsByTagName("tr")(index).InnerHtml)
                    Me.Webbrowser1.Document.GetElementsByTagName("tr")(index).InvokeMember("click")
                End If
            End If

        Next

    End Sub
    ''' <summary>
    ''' The id must exist on the loaded page; a missing id gives Nothing, and calling InvokeMember
    ''' on it throws NullReferenceException.
    ''' </summary>
    Public Sub clickelementbyid(ByVal id As String)
        While Me.isworking
            System.Windows.Forms.Application.DoEvents()
        End While
        Webbrowser1.Document.GetElementById(id).InvokeMember("click")
    End Sub
    Public Sub setattributebyid(ByVal id As String, ByVal attribute1 As String, ByVal value1 As String)
        While Me.isworking
            System.Windows.Forms.Application.DoEvents()
        End While
        Webbrowser1.Document.GetElementById(id).SetAttribute(attribute1, value1)
    End Sub
    ''' <summary>
    ''' Only the first INPUT whose name matches exactly, with case counted, is changed; the match
    ''' here is case-sensitive, unlike in clickElementByName.
    ''' </summary>
    Public Sub setTextboxTextByName(ByVal name As String, ByVal value1 As String)
        Dim h As HtmlElement

        While isworking()
            System.Windows.Forms.Application.DoEvents()
        End While

        For index As Integer = 0 To Webbrowser1.Document.All.Count - 1
            h = Webbrowser1.Document.All(index)
            If h.TagName Is Nothing = False Then
                If h.TagName.ToUpper = "INPUT" Then
                    If h.Name = name Then
                        h.InnerText = value1
                        Exit Sub
                    End If


                End If
            End If

        Next
    End Sub

    Public Sub setTextBoxTextByID(ByVal id As String, ByVal text1 As String)
        While Me.isworking
            System.Windows.Forms.Application.DoEvents()
        End While
        Webbrowser1.Document.GetElementById(id).InnerText = text1
    End Sub

    ''' <summary>
    ''' Compares the last four characters of each link's inner HTML with the last four of
    ''' accountnumber, so "1234567890" matches a link reading "Savings 7890"; every matching link is
    ''' clicked, and links of four characters or fewer are skipped.
    ''' </summary>
    Public Sub clickLinkBylast4digits(ByVal accountnumber As String)

        While isworking()
            System.Windows.Forms.Application.DoEvents()
        End While

        Dim link1, linkdigits1, acctdigits1 As String
        link1 = ""
        linkdigits1 = ""
        acctdigits1 = ""


        For index As Integer = 0 To Webbrowser1.Document.Links.Count - 1
            link1 = Webbrowser1.Document.Links(index).InnerHtml
            If link1 Is Nothing = False Then
                If link1.Length > 4 Then
                    acctdigits1 = accountnumber.Substring(accountnumber.Length - 4, 4)
                    linkdigits1 = link1.Substring(link1.Length - 4, 4)
                    If acctdigits1 = linkdigits1 Then Webbrowser1.Document.Links(index).InvokeMember("click")
                End If
            End If
        Next


    End Sub
    ''' <summary>
    ''' Takes four characters that start noofDigits from the end of the trimmed link text: with
    ''' noofDigits 6, "A/c 789012" yields "7890"; noofDigits must be at least 4 and no more than the
    ''' text length.
    ''' </summary>
    Public Sub clickLinkBylast4digits(ByVal accountnumber As String, ByVal noofDigits As Integer)

        While isworking()
            System.Windows.Forms.Application.DoEvents()
        End While

        Dim link1, linkdigits1, acctdigits1 As String
        link1 = ""
        linkdigits1 = ""
        acctdigits1 = ""


        For index As Integer = 0 To Webbrowser1.Document.Links.Count - 1
            link1 = Trim(Webbrowser1.Document.Links(index).InnerText)
            If link1 Is Nothing = False Then
                If link1.Length > 4 Then
                    acctdigits1 = accountnumber.Substring(accountnumber.Length - 4, 4)
                    linkdigits1 = link1.Substring(link1.Length - noofDigits, 4)
                    If acctdigits1 = linkdigits1 Then Webbrowser1.Document.Links(index).InvokeMember("click")
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Matches the name without regard to case and clicks only the first match.
    ''' </summary>
    Public Sub clickElementByName(ByVal name1 As String)
        Dim h As HtmlElement
        While Me.isworking
            System.Windows.Forms.Application.DoEvents()
        End While


        For index As Integer = 0 To Webbrowser1.Document.All.Count - 1
            h = Webbrowser1.Document.All(index)
            If h.TagName Is Nothing = False Then
                If h.Name.ToUpper = name1.ToUpper Then
                    h.InvokeMember("click")
                    Exit Sub
                End If
            End If

        Next

    End Sub
    Public Sub setAttributeByName(ByVal name1 As String, ByVal attribute1 As String, ByVal value As String)
        While Me.isworking
            System.Windows.Forms.Application.DoEvents()
        End While
        Dim h As HtmlElement

        For index As Integer = 0 To Webbrowser1.Document.All.Count - 1
            h = Webbrowser1.Document.All(index)
            If h.TagName Is Nothing = False Then
                ' This compares the name attribute, ignoring case. The first element with that
                ' name gets the attribute.
                If h.Name.ToUpper = name1.ToUpper Then
                    h.SetAttribute(attribute1, value)
                    Exit Sub
                End If
            End If

        Next

    End Sub


    ''' <summary>
    ''' Writes into the element's InnerText the date pastmonths months before today; 0 gives today's
    ''' date, and a negative value moves the date forward.
    ''' </summary>
    Public Sub setdateTextBoxByID(ByVal id As String, ByVal format As String, ByVal pastmonths As Integer)
        While Me.isworking
            System.Windows.Forms.Application.DoEvents()
        End While
        ' The day, month and year come from the date shifted back, which can cross a year: month 1
        ' with pastmonths 2 gives month 11 of the previous year.
        Dim date1 As Date = Date.Now.AddMonths(-pastmonths)
        Dim day1, month1, year1 As String
        day1 = date1.Day.ToString
        ' The day is padded to two digits but the month is not. Day 5, month 1 gives
        ' "05-1-<year>", or "1-05-<year>" for "US". Any other format gives day-month-year. A day
        ' past the end of the target month becomes its last day.
        If day1.Length < 2 Then day1 = "0" & day1
        month1 = date1.Month.ToString
        year1 = date1.Year.ToString

        ' This day-month-year order is the default for any format other than "US".
        Dim date5 As String = day1 + "-" + month1 + "-" + year1
        If format = "US" Then date5 = month1 + "-" + day1 + "-" + year1
        Webbrowser1.Document.GetElementById(id).InnerText = (date5)
    End Sub
    ''' <summary>
    ''' Builds the same string as setdateTextBoxByID, then writes it through setTextboxTextByName,
    ''' so only an INPUT with exactly that name is filled.
    ''' </summary>
    Public Sub setdateTextBoxByName(ByVal name As String, ByVal format As String, ByVal pastmonths As Integer)
        While Me.isworking
            System.Windows.Forms.Application.DoEvents()
        End While
        Dim date1 As Date = Date.Now.AddMonths(-pastmonths)
        Dim day1, month1, year1 As String
        day1 = date1.Day.ToString
        If day1.Length < 2 Then day1 = "0" & day1
        month1 = date1.Month.ToString
        year1 = date1.Year.ToString
        Dim date5 As String = day1 + "-" + month1 + "-" + year1
        If format = "US" Then date5 = month1 + "-" + day1 + "-" + year1
        setTextboxTextByName(name, date5)

    End Sub

    ''' <summary>
    ''' Waits until the current page has settled before switching mode; count is not reset, so if it
    ''' has already reached redirectcount, later completions go straight to the path check.
    ''' </summary>
    Public Sub setRedirectToTrue()
        While Me.isworking
            System.Windows.Forms.Application.DoEvents()
        End While
        Me.redirect = True
    End Sub
    Public Sub setRedirectToFalse()
        While Me.isworking
            System.Windows.Forms.Application.DoEvents()
        End While
        Me.redirect = False
    End Sub
    ''' <summary>
    ''' index1 counts from zero among the page's table elements; parseTable and getvalue1 search for
    ''' upper-case "&lt;TR" and "&lt;TD", so they depend on the HTML having tags in that case.
    ''' </summary>
    Public Function getTableTextByIndex(ByVal index1 As Integer) As String
        While Me.isworking
            System.Windows.Forms.Application.DoEvents()
        End While
        Return Webbrowser1.Document.GetElementsByTagName("Table")(index1).InnerHtml

    End Function
    ''' <summary>
    ''' Uses a zero-based position in the page's Links collection.
    ''' </summary>
    Public Sub clickLinkByIndex(ByVal index1 As Integer)
        While Me.isworking
            System.Windows.Forms.Application.DoEvents()
        End While

        Webbrowser1.Document.Links(index1).InvokeMember("click")

    End Sub
    ''' <summary>
    ''' Looks the form up in the Forms collection by its string key, then calls its submit method.
    ''' </summary>
    Public Sub submitFormByName(ByVal id As String)
        While Me.isworking
            System.Windows.Forms.Application.DoEvents()
        End While
        Webbrowser1.Document.Forms(id).InvokeMember("submit")
    End Sub
    Public Sub submitFormByIndex(ByVal index1 As Integer)
        While Me.isworking
            System.Windows.Forms.Application.DoEvents()
        End While
        Webbrowser1.Document.Forms(index1).InvokeMember("submit")
    End Sub

    ''' <summary>
    ''' Walks each row span in the table HTML and keeps rows with at least two cells; for rows
    ''' "&lt;TR&gt;&lt;TD&gt;a&lt;/TD&gt;&lt;TD&gt;b&lt;/TD&gt;&lt;/TR&gt;&lt;TR&gt;&lt;TD&gt;c&lt;/TD&gt;&lt;/TR&gt;"
    ''' the result is "a^b~".
    ''' </summary>
    Public Function parseTable(ByVal index1 As Integer) As String
        While Me.isworking
            System.Windows.Forms.Application.DoEvents()
        End While

        Dim listofvalues, text1 As String
        listofvalues = ""
        text1 = ""
        text1 = Webbrowser1.Document.GetElementsByTagName("Table")(index1).InnerHtml

        Dim start1 As Integer = 0
        Dim strcontent As String = ""
        Dim min As Integer = 0
        Do While start1 > -1
            ' Any exception from the index arithmetic ends the loop, and the rows gathered so far
            ' are returned.
            Try
                start1 = text1.IndexOf("<TR", start1)
                If start1 = -1 Then Exit Do
                ' min points at the ">" that closes the opening tag, so strcontent starts with ">"
                ' and ends with "</TR>".
                start1 = text1.IndexOf(">", start1 + 1)
                min = start1
                start1 = text1.IndexOf("</TR>", start1 + 1)

                ' Adding 5, the length of "</TR>", makes the substring include the closing tag.
                start1 += 5
                strcontent = text1.Substring(min, start1 - min)
                ' A second "<TD" after the first means the row has at least two cells; rows with
                ' one cell, or with only TH cells, are dropped.
                If strcontent.IndexOf("<TD", strcontent.IndexOf("<TD") + 1) > 0 Then
                    listofvalues += Me.getvalue1(strcontent) + "~"
                End If
                min = start1
                start1 += 1
                If start1 = -1 Or start1 = 0 Then Exit Do

            Catch ex As Exception
                Exit Do
            End Try


        Loop


        Return listofvalues

    End Function

    ''' <summary>
    ''' Collects the raw HTML between each "&lt;TD...&gt;" and its "&lt;/TD&gt;", joined by "^"; for
    ''' "&gt;" followed by "&lt;TD&gt;x&lt;/TD&gt;&lt;TD class=c&gt;y&lt;/TD&gt;" it returns "x^y".
    ''' The search starts at max+1, so a "&lt;TD" at position 0 is never found.
    ''' </summary>
    Public Function getvalue1(ByVal str1 As String) As String
        Dim start1 As Integer = 0
        Dim count As Integer = 0
        Dim max As Integer = 0
        Dim listofvalues As String = ""
        count = 0
        max = 0

        Do While start1 > -1
            start1 = str1.IndexOf("<TD", max + 1)
            If start1 = -1 Then Exit Do
            start1 = str1.IndexOf(">", start1 + 1)
            max = start1
            start1 = str1.IndexOf("</TD>", start1 + 1)

            ' This local count shadows the class field and only decides whether a "^" goes before
            ' the value.
            If count = 0 Then
                listofvalues += str1.Substring(max + 1, start1 - max - 1)
            Else
                listofvalues += "^" + str1.Substring(max + 1, start1 - max - 1)
            End If
            max = start1
            count += 1
        Loop

        Return listofvalues
    End Function

    ''' <summary>
    ''' Parses only the last "&lt;TR" span through getvalue1, for example the cells of a totals row;
    ''' it returns "" when there is no "&lt;TR". The return type is omitted, so it is Object.
    ''' </summary>
    Public Function getlastvalue(ByVal str1 As String)
        Dim start1 As Integer = 0
        Dim max As Integer = 0
        Dim listofvalues As String = ""
        max = 0

        start1 = str1.LastIndexOf("<TR")
        If start1 = -1 Then
            Return listofvalues
        End If
        start1 = str1.IndexOf(">", start1 + 1)
        max = start1
        start1 = str1.IndexOf("</TR>", start1 + 1)

        start1 += 5
        listofvalues = getvalue1(str1.Substring(max, start1 - max))
        max = start1

        Return listofvalues
    End Function

    ''' <summary>
    ''' Every link whose inner HTML contains the text is clicked; the loop does not stop after the
    ''' first match.
    ''' </summary>
    Public Sub clickLinkByInnerHTML(ByVal innerhtml1 As String)


        While isworking()
            System.Windows.Forms.Application.DoEvents()
        End While

        For index As Integer = 0 To Webbrowser1.Document.Links.Count - 1
            If Webbrowser1.Document.Links(index).InnerHtml.Contains(innerhtml1) Then
                Webbrowser1.Document.Links(index).InvokeMember("click")



            End If
        Next

    End Sub

    ''' <summary>
    ''' For each element named "userAccountIndex", finds the first OPTION whose text contains the
    ''' account number and sets the element's value to that option's value. The value passes through
    ''' an Integer, so it must be numeric, and "07" would be set as "7".
    ''' </summary>
    Public Sub axisoperativeAccounts(ByVal accountNumber As String)
        While isworking()
            System.Windows.Forms.Application.DoEvents()
        End While

        Dim h As HtmlElement
        Dim selectedoption As String
        Dim optionvalue1 As Integer

        For index As Integer = 0 To Webbrowser1.Document.All.Count - 1
            h = Webbrowser1.Document.All(index)

            If h.TagName Is Nothing = False Then
                If h.Name = "userAccountIndex" Then
                    selectedoption = ""

                    optionvalue1 = 0
                    For option1 As Integer = 0 To h.GetElementsByTagName("OPTION").Count - 1
                        selectedoption = h.GetElementsByTagName("OPTION")(option1).InnerText

                        If selectedoption.Contains(accountNumber) Then
                            optionvalue1 = h.GetElementsByTagName("OPTION")(option1).GetAttribute("value")
                            h.SetAttribute("value", optionvalue1)
                            Exit For
                        End If
                    Next

                End If

            End If

        Next
    End Sub

    ''' <summary>
    ''' Selects the account the same way as axisoperativeAccounts. Then it sets "Options.SelectList"
    ''' to the query option and returns, so elements after that list are not looked at.
    ''' </summary>
    Public Sub axisNotOperativeAccounts(ByVal accountNumber As String)
        While isworking()
            System.Windows.Forms.Application.DoEvents()
        End While

        Dim h As HtmlElement
        Dim selectedoption As String
        Dim optionvalue1 As Integer

        For index As Integer = 0 To Webbrowser1.Document.All.Count - 1
            h = Webbrowser1.Document.All(index)

            If h.TagName Is Nothing = False Then
                If h.Name = "userAccountIndex" Then
                    selectedoption = ""

                    optionvalue1 = 0
                    For option1 As Integer = 0 To h.GetElementsByTagName("OPTION").Count - 1
                        selectedoption = h.GetElementsByTagName("OPTION")(option1).InnerText

                        If selectedoption.Contains(accountNumber) Then
                            optionvalue1 = h.GetElementsByTagName("OPTION")(option1).GetAttribute("value")
                            h.SetAttribute("value", optionvalue1)
                            Exit For
                        End If
                    Next

                End If
                ' This wait runs again for each element visited, between selecting the account and
                ' setting the list option.
                While isworking()
                    System.Windows.Forms.Application.DoEvents()
                End While
                If h.Name = "Options.SelectList" Then
                    h.SetAttribute("value", "Option.Accounts.QuerySelection")
                    Exit Sub
                End If

            End If
        Next

    End Sub

    ''' <summary>
    ''' Finds a link that contains acctid, then checks that link and the next limit1 links for
    ''' innerhtml1 and clicks the first match. With acctid at link 3 and limit1 2, links 3, 4 and 5
    ''' are checked; index + limit1 must stay below the link count.
    ''' </summary>
    Public Sub clickLinkByInnerHTML2(ByVal acctid As String, ByVal limit1 As Integer, ByVal innerhtml1 As String)
        While isworking()
            System.Windows.Forms.Application.DoEvents()
        End While
        For index As Integer = 0 To Webbrowser1.Document.Links.Count - 1
            If Webbrowser1.Document.Links(index).InnerHtml.Contains(acctid) Then
                For index2 As Integer = index To index + limit1

                    If Webbrowser1.Document.Links(index2).InnerHtml.Contains(innerhtml1) Then

                        Webbrowser1.Document.Links(index2).InvokeMember("click")
                        Exit Sub
                    End If
                Next
            End If
        Next

    End Sub

End Class
