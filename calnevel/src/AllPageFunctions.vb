' Automates a WinForms WebBrowser control: it waits for pages to load, then finds elements by id,
' name, inner text or link text to click them, fill them, set attributes or submit forms, and it
' turns HTML tables into delimited text. Each action first spins on isworking, pumping Windows
' messages with Application.DoEvents until the control reports a complete, idle document. It also
' waits until the _isr flag, raised by the Navigating handler, has been cleared by
' DocumentCompleted. parseTable cuts a table into row segments and hands each segment to getvalue1
' to extract the cell text.
Imports System.io

Public Class AllPageFunctions
    Public Webbrowser1 As WebBrowser
    ''' <summary>
    ''' True from a Navigating event until a DocumentCompleted whose URL path matches the browser's
    ''' current path, so isworking still reports busy while that navigation is pending. It starts
    ''' False.
    ''' </summary>
    Public _isr As Boolean
    ''' <summary>
    ''' Attaches the two handlers that keep _isr current, so waiting only works for navigations made
    ''' after construction.
    ''' </summary>
    Sub New(ByVal wb As WebBrowser)
        Webbrowser1 = wb
        AddHandler Webbrowser1.Navigating, AddressOf WebBrowser1_Navigating
        AddHandler Webbrowser1.DocumentCompleted, AddressOf wb_DocumentCompleted
    End Sub
    ''' <summary>
    ''' Uninitialized counts as idle so the first navigation can start. Any state short of Complete,
    ''' or Complete while IsBusy, counts as busy.
    ''' </summary>
    Private Function checkbusy() As Boolean
        Dim val As Boolean
        If Webbrowser1.ReadyState = WebBrowserReadyState.Uninitialized Then
            val = False
        ElseIf Webbrowser1.ReadyState <> WebBrowserReadyState.Complete Then
            val = True
        ElseIf Webbrowser1.IsBusy = True Then
            val = True
        Else
            val = False
        End If
        Return val
    End Function
    ''' <summary>
    ''' Busy if the control itself is loading or a navigation it signalled has not yet completed for
    ''' the current path.
    ''' </summary>
    Function isworking() As Boolean
        If checkbusy() = True Then
            Return True
        End If
        Return _isr
    End Function

    Sub navigateToWebPage(ByVal url1 As String)
        goto1: If isworking() = True Then
            ' DoEvents lets the Navigating and DocumentCompleted events run during the spin;
            ' without it the flag could never clear.
            Application.DoEvents()
            GoTo goto1
        End If
        Webbrowser1.Navigate(url1)
    End Sub
    Private Sub wb_DocumentCompleted(ByVal sender As Object, ByVal e As WebBrowserDocumentCompletedEventArgs)
        ' Completions for frames or subresources with another path leave _isr set; only the
        ' completion matching the browser's own URL path clears it.
        If sender Is Webbrowser1 AndAlso _
           sender.url.absolutepath = e.Url.AbsolutePath Then
            _isr = False
        End If

    End Sub
    Private Sub WebBrowser1_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs)
        _isr = True
    End Sub
    ''' <summary>
    ''' Clicks only the first element, in the order of Document.All, whose inner text equals the
    ''' argument exactly and case-sensitively. Nothing happens if none matches.
    ''' </summary>
    Sub clickelementbyinnertext(ByVal innertext As String)
        goto1: If isworking() = True Then
            Application.DoEvents()
            GoTo goto1
        End If
        Dim el1 As HtmlElement
        For a1 As Integer = 0 To Webbrowser1.Document.All.Count - 1
            el1 = Webbrowser1.Document.All(a1)
            If Not el1.TagName Is Nothing Then
                If el1.InnerText = innertext Then
                    el1.InvokeMember("click")
                    Exit Sub
                End If
            End If
        Next
    End Sub
    Sub clickelementbyid(ByVal id As String)
        While (isworking)
            Application.DoEvents()
        End While
        ' The element must exist, since the click is invoked directly on the result of
        ' GetElementById.
        Webbrowser1.Document.GetElementById(id).InvokeMember("click")
    End Sub
    Sub setattributebyid(ByVal id As String, ByVal attribute1 As String, ByVal value1 As String)
        While (isworking)
            Application.DoEvents()
        End While
        Webbrowser1.Document.GetElementById(id).SetAttribute(attribute1, value1)
    End Sub

    ''' <summary>
    ''' Fills the first INPUT whose name equals the argument exactly (case-sensitive), by setting
    ''' InnerText. Nothing happens if there is no such input.
    ''' </summary>
    Sub setTextboxTextByName(ByVal name As String, ByVal value1 As String)
        goto1: If isworking() = True Then
            Application.DoEvents()
            GoTo goto1
        End If
        Dim el1 As HtmlElement
        For a1 As Integer = 0 To Webbrowser1.Document.All.Count - 1
            el1 = Webbrowser1.Document.All(a1)
            If Not el1.TagName Is Nothing Then
                If el1.TagName.ToUpper = "INPUT" Then
                    If el1.Name = name Then
                        el1.InnerText = value1
                        Exit Sub
                    End If
                End If

            End If
        Next
    End Sub
    Sub setTextBoxTextByID(ByVal id As String, ByVal text1 As String)
        While (isworking)
            Application.DoEvents()
        End While
        Webbrowser1.Document.GetElementById(id).InnerText = text1
    End Sub
    ''' <summary>
    ''' Compares the last four characters of accountnumber with the last four characters of each
    ''' trimmed link text longer than four characters. It clicks every link that matches, not just
    ''' the first. For example, "123456789" matches the link "Checking 6789".
    ''' </summary>
    Sub clickLinkBylast4digits(ByVal accountnumber As String)
        goto1: If isworking() = True Then
            Application.DoEvents()
            GoTo goto1
        End If
        Dim linktext1 As String
        Dim accno As String = accountnumber
        linktext1 = ""
        Dim last4digits As String = ""
        Dim last4digits2 As String = ""
        For a1 As Integer = 0 To Webbrowser1.Document.Links.Count - 1
            linktext1 = Trim(Webbrowser1.Document.Links.Item(a1).InnerText)
            If Not linktext1 Is Nothing Then
                If linktext1.Length > 4 Then
                    last4digits = accno.Substring(accno.Length - 4, 4)
                    last4digits2 = linktext1.Substring(linktext1.Length - 4, 4)
                    If last4digits = last4digits2 Then
                        Webbrowser1.Document.Links.Item(a1).InvokeMember("click")
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Takes four characters from the link text starting noofDigits from its end, so trailing
    ''' characters can be skipped. With noofDigits 5, "Acct 6789)" yields "6789". For Substring to
    ''' succeed, noofDigits must be at least 4 and no more than the text length.
    ''' </summary>
    Sub clickLinkBylast4digits(ByVal accountnumber As String, ByVal noofDigits As Integer)
        goto1: If isworking() = True Then
            Application.DoEvents()
            GoTo goto1
        End If
        Dim linktext1 As String
        Dim accno As String = accountnumber
        linktext1 = ""
        Dim last4digits As String = ""
        Dim last4digits2 As String = ""
        For a1 As Integer = 0 To Webbrowser1.Document.Links.Count - 1
            linktext1 = Trim(Webbrowser1.Document.Links.Item(a1).InnerText)
            If Not linktext1 Is Nothing Then
                If linktext1.Length > 4 Then
                    last4digits = accno.Substring(accno.Length - 4, 4)
                    last4digits2 = linktext1.Substring(linktext1.Length - noofDigits, 4)
                    If last4digits = last4digits2 Then
                        Webbrowser1.Document.Links.Item(a1).InvokeMember("click")
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Matches the name case-insensitively and clicks only the first matching element in
    ''' Document.All.
    ''' </summary>
    Sub clickElementByName(ByVal name1 As String)
        goto1: If isworking() = True Then
            Application.DoEvents()
            GoTo goto1
        End If
        Dim el1 As HtmlElement
        For a1 As Integer = 0 To Webbrowser1.Document.All.Count - 1
            el1 = Webbrowser1.Document.All(a1)
            If Not el1.TagName Is Nothing Then
                If el1.Name.ToUpper = name1.ToUpper Then
                    el1.InvokeMember("click")
                    Exit Sub
                End If
            End If
        Next
    End Sub
    Sub setAttributeByName(ByVal name1 As String, ByVal attribute1 As String, ByVal value As String)
        goto1: If isworking() = True Then
            Application.DoEvents()
            GoTo goto1
        End If
        Dim el1 As HtmlElement
        For a1 As Integer = 0 To Webbrowser1.Document.All.Count - 1
            el1 = Webbrowser1.Document.All(a1)
            If Not el1.TagName Is Nothing Then
                ' Matches on the name attribute, ignoring case, and sets the attribute on the first
                ' such element only.
                If el1.Name.ToUpper = name1.ToUpper Then
                    el1.SetAttribute(attribute1, value)
                    Exit Sub
                End If
            End If
        Next
    End Sub
    Sub setdateTextBoxByID(ByVal id As String, ByVal format As String, ByVal pastmonths As Integer)
        goto1: If isworking() = True Then
            Application.DoEvents()
            GoTo goto1
        End If
        ' Day, month and year come from the past date. Only the day is zero-padded. For example,
        ' today is day 5 of month 3 and pastmonths is 2: "05-1-<year>", or "1-05-<year>" for "US".
        Dim dt_past As DateTime = DateTime.Now.AddMonths(-pastmonths)
        Dim day1 As String = dt_past.Day.ToString
        If day1.Length < 2 Then
            day1 = "0" + day1
        End If
        Dim month1 As String = dt_past.Month.ToString
        Dim year1 As String = dt_past.Year.ToString
        Dim value1 As String = day1 + "-" + month1 + "-" + year1
        If format = "US" Then
            value1 = month1 + "-" + day1 + "-" + year1
        End If
        Webbrowser1.Document.GetElementById(id).InnerText = value1
    End Sub
    ''' <summary>
    ''' Builds the same date string as setdateTextBoxByID, so only the day is zero-padded. AddMonths
    ''' clamps the day: with today as day 31 of March and pastmonths 1, the day becomes the last day
    ''' of February. The value is then written through setTextboxTextByName, so only an INPUT with
    ''' that exact name receives it.
    ''' </summary>
    Sub setdateTextBoxByName(ByVal name As String, ByVal format As String, ByVal pastmonths As Integer)
        goto1: If isworking() = True Then
            Application.DoEvents()
            GoTo goto1
        End If
        Dim dt_past As DateTime = DateTime.Now.AddMonths(-pastmonths)
        Dim day1 As String = dt_past.Day.ToString
        If day1.Length < 2 Then
            day1 = "0" + day1
        End If
        Dim month1 As String = dt_past.Month.ToString
        Dim year1 As String = dt_past.Year.ToString
        Dim value1 As String = day1 + "-" + month1 + "-" + year1
        If format = "US" Then
            value1 = month1 + "-" + day1 + "-" + year1
        End If
        setTextboxTextByName(name, value1)
    End Sub


    ''' <summary>
    ''' index1 is zero-based over all TABLE elements in the document. Nested tables count too, and
    ''' their HTML also appears inside the outer table's InnerHtml.
    ''' </summary>
    Function getTableTextByIndex(ByVal index1 As Integer) As String
        While (isworking)
            Application.DoEvents()
        End While
        Return Webbrowser1.Document.GetElementsByTagName("Table").Item(index1).InnerHtml
    End Function

    Sub clickLinkByIndex(ByVal index1 As Integer)
        While (isworking)
            Application.DoEvents()
        End While
        Webbrowser1.Document.Links.Item(index1).InvokeMember("click")
    End Sub

    ''' <summary>
    ''' Uses the string overload of the collection's Item, which looks a form up by name or id.
    ''' </summary>
    Sub submitFormByName(ByVal id As String)
        While (isworking)
            Application.DoEvents()
        End While
        Webbrowser1.Document.Forms.Item(id).InvokeMember("submit")
    End Sub
    Sub submitFormByIndex(ByVal index1 As Integer)
        While (isworking)
            Application.DoEvents()
        End While
        Webbrowser1.Document.Forms.Item(index1).InvokeMember("submit")
    End Sub
    ''' <summary>
    ''' Produces rows joined by "~" with cells joined by "^". Tag matching is case-sensitive, so
    ''' only uppercase "&lt;TR" and "&lt;TD" are recognised.
    ''' </summary>
    Function parseTable(ByVal index1 As Integer) As String
        goto1: If isworking() = True Then
            Application.DoEvents()
            GoTo goto1
        End If
        Dim indexofTR As Integer
        Dim finalstring As String = ""
        Dim str As String = ""
        ' index1 selects the table the same way as getTableTextByIndex.
        str = Webbrowser1.Document.GetElementsByTagName("Table").Item(index1).InnerHtml
        indexofTR = 0
        Dim substring1 As String = ""
        Dim previndex As Integer = 0
        ' Each segment runs from one "<TR" up to the next, or to the end for the last row, so it
        ' holds one row. Rows are appended as cell text joined by "^", each row followed by "~".
        Do While indexofTR < str.Length - 12
            Try
                indexofTR = str.IndexOf("<TR", indexofTR)
                ' When no further row start is found, the end of the string closes the last
                ' segment. The +1 below then pushes indexofTR past the loop bound, which ends the
                ' loop.
                If indexofTR = -1 Then indexofTR = str.Length
                substring1 = str.Substring(previndex, indexofTR - previndex)
                ' Keeps only segments containing at least two "<TD". Single-cell rows and any text
                ' before the first "<TR" are dropped.
                If substring1.IndexOf("<TD", substring1.IndexOf("<TD") + 1) > 0 Then
                    finalstring = finalstring & getvalue1(substring1) & "~"
                End If
                previndex = indexofTR
                ' Moves one past the current "<TR" so the next search finds the following row
                ' instead of this one.
                indexofTR = indexofTR + 1
                If indexofTR = -1 Or indexofTR = 0 Then
                    Exit Do
                End If
            Catch ex As Exception
                Exit Do
            End Try
        Loop
        Return finalstring
    End Function


    ''' <summary>
    ''' Returns the raw HTML between each "&lt;TD…&gt;" and its "&lt;/TD&gt;", joined by "^", with
    ''' no tag stripping. The search starts at previndex + 1, so a "&lt;TD" at position 0 is not
    ''' seen. Example: "&lt;TR&gt;&lt;TD&gt;a&lt;/TD&gt;&lt;TD&gt;b&lt;/TD&gt;" finds "&lt;TD" at 4
    ''' and "&gt;" at 7, then "&lt;/TD&gt;" at 9, giving "a". It next finds "&gt;" at 17 and
    ''' "&lt;/TD&gt;" at 19, giving "b", and returns "a^b".
    ''' </summary>
    Function getvalue1(ByVal str1 As String) As String
        Dim indexofTD As Integer = 0
        Dim val1 As String = ""
        Dim count As Integer = 0
        Dim previndex As Integer = 0
        Do While indexofTD > -1
            indexofTD = str1.IndexOf("<TD", previndex + 1)
            If indexofTD = -1 Then
                Exit Do
            End If
            indexofTD = str1.IndexOf(">", indexofTD + 1)
            previndex = indexofTD
            indexofTD = str1.IndexOf("</TD>", indexofTD + 1)
            If count = 0 Then
                val1 = val1 + str1.Substring(previndex + 1, indexofTD - previndex - 1)
            Else
                val1 = val1 + "^" + str1.Substring(previndex + 1, indexofTD - previndex - 1)
            End If
            previndex = indexofTD
            count = count + 1
        Loop
        Return val1
    End Function
    ''' <summary>
    ''' Clicks every link whose inner HTML contains the argument (case-sensitive), not only the
    ''' first.
    ''' </summary>
    Sub clickLinkByInnerHTML(ByVal innerhtml1 As String)
        goto1: If isworking() = True Then
            Application.DoEvents()
            GoTo goto1
        End If
        For a1 As Integer = 0 To Webbrowser1.Document.Links.Count - 1
            If Webbrowser1.Document.Links(a1).InnerHtml.Contains(innerhtml1) Then
                Webbrowser1.Document.Links(a1).InvokeMember("click")
            End If
        Next
    End Sub

End Class
