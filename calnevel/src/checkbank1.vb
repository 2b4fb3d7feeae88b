''' <summary>
''' Works on a grid of accounts whose columns are read by index: 0 is the name, 2 the account type,
''' 7 the bank text, 3 to 6 hold values that get defaults, and 10 is a Yes/No automatic-import flag.
''' check1 and check121 set the flag from the bank and type text and fill blank cells. They show a
''' prompt when a row marked Yes has a blank or "na" in cell 5 or 6. checkall1 and checkalls1 then
''' read the flag together with cells 5 and 6. Those two compare against the "Yes", "No" and "na"
''' values the first pair writes, so one of the first pair must run before them.
''' </summary>
Public Class checkbank1
    ''' <summary>
    ''' Cells 0, 2 and 7 of each visited row must be non-null, because ToString is called on them.
    ''' The bank branches are tried in order and the first match wins. Two bank names must match
    ''' exactly, and the rest match by substring, so bank text containing two of the substrings
    ''' follows the earlier branch.
    ''' </summary>
    Function check1(ByVal DataGridView1 As DataGridView) As Boolean
        Dim ok1 As Boolean = True
        Dim strmsg As String = ""
        Dim name1 As String = ""
        Dim bank1 As String
        ' The bound Rows.Count - 2 leaves out the final grid row, so a grid with one row is not
        ' processed at all.
        For tmp As Integer = 0 To DataGridView1.Rows.Count - 2
            bank1 = DataGridView1.Rows(tmp).Cells(7).Value.ToString
            Dim type1 As String = DataGridView1.Rows(tmp).Cells(2).Value.ToString
            name1 = DataGridView1.Rows(tmp).Cells(0).Value.ToString
            ' This is an exact, case-sensitive comparison, so bank text with extra words or
            ' different casing falls through to the other branches.
            If (bank1 = "State Bank of India") Then
                ' Only the type is upper-cased before matching, so "Savings Account" matches
                ' "SAVINGS", while the bank text itself is compared as entered.
                If (type1.ToUpper.Contains("SAVINGS")) Then
                    strmsg = name1 + " is supported for automatic import." + vbCrLf
                    DataGridView1.Rows(tmp).Cells(10).Value = "Yes"
                Else
                    DataGridView1.Rows(tmp).Cells(10).Value = "No"
                    strmsg = name1 + " is not supported for automatic import.Please try manual import or automated import." + vbCrLf
                End If
            ElseIf (bank1 = "ICICI Bank") Then
                If (type1.ToUpper.Contains("SAVINGS")) Then
                    strmsg = name1 + " is supported for automatic import." + vbCrLf
                    DataGridView1.Rows(tmp).Cells(10).Value = "Yes"
                Else
                    DataGridView1.Rows(tmp).Cells(10).Value = "No"
                    strmsg = name1 + " is not supported for automatic import.Please try manual import or automated import." + vbCrLf
                End If
            ElseIf (bank1.Contains("Axis")) Then
                ' Either of two substrings in the type qualifies the row, so the type check for
                ' this branch is wider than the others.
                If (type1.ToUpper.Contains("OPERATIVE") OrElse type1.ToUpper.Contains("TERM")) Then
                    strmsg = name1 + " is supported for automatic import." + vbCrLf
                    DataGridView1.Rows(tmp).Cells(10).Value = "Yes"
                Else
                    DataGridView1.Rows(tmp).Cells(10).Value = "No"
                    strmsg = name1 + " is not supported for automatic import.Please try manual import or automated import." + vbCrLf
                End If
            ElseIf (bank1.Contains("America")) Then
                If (type1.ToUpper.Contains("CREDIT")) Then
                    strmsg = name1 + " is supported for automatic import." + vbCrLf
                    DataGridView1.Rows(tmp).Cells(10).Value = "Yes"
                Else
                    DataGridView1.Rows(tmp).Cells(10).Value = "No"
                    strmsg = name1 + " is not supported for automatic import.Please try manual import or automated import." + vbCrLf
                End If
            ElseIf (bank1.Contains("Fargo")) Then
                strmsg = name1 + " is supported for automatic import." + vbCrLf
                DataGridView1.Rows(tmp).Cells(10).Value = "Yes"
            ElseIf (bank1.Contains("Chase")) Then
                If (type1.ToUpper.Contains("CREDIT")) Then
                    strmsg = name1 + " is supported for automatic import." + vbCrLf
                    DataGridView1.Rows(tmp).Cells(10).Value = "Yes"
                Else
                    DataGridView1.Rows(tmp).Cells(10).Value = "No"
                    strmsg = name1 + " is not supported for automatic import.Please try manual import or automated import." + vbCrLf
                End If
            Else
                DataGridView1.Rows(tmp).Cells(10).Value = "No"
                strmsg = name1 + " is not supported for automatic import.Please try manual import or automated import." + vbCrLf
            End If

        Next

        ' Second pass: blank cell 3 becomes "0", blank cell 4 becomes today's date, and blank
        ' cells 5 and 6 become "na". A supported row that needed "na" clears ok1. It must run
        ' after cell 10 is set.
        For tmp As Integer = 0 To DataGridView1.Rows.Count - 2
            ' Only an empty string counts as blank here. A null cell throws on ToString, and a
            ' cell holding spaces is left as it is.
            If (DataGridView1.Rows(tmp).Cells(3).Value.ToString() = "") Then
                DataGridView1.Rows(tmp).Cells(3).Value = "0"
            End If
            If (DataGridView1.Rows(tmp).Cells(4).Value.ToString() = "") Then
                ' The default stored is a Date value with its time set to midnight, not text. Code
                ' that reads cell 4 later gets whatever type the column holds.
                DataGridView1.Rows(tmp).Cells(4).Value = Date.Now.Date
            End If
            If (DataGridView1.Rows(tmp).Cells(5).Value.ToString() = "") Then
                DataGridView1.Rows(tmp).Cells(5).Value = "na"
                If (DataGridView1.Rows(tmp).Cells(10).Value = "Yes") Then
                    ok1 = False

                End If
            End If
            If (DataGridView1.Rows(tmp).Cells(6).Value.ToString() = "") Then
                DataGridView1.Rows(tmp).Cells(6).Value = "na"
                If (DataGridView1.Rows(tmp).Cells(10).Value = "Yes") Then
                    ok1 = False

                End If
            End If
        Next

        ' Only cell 5 is rechecked here. A "Yes" row whose cell 5 already held "na" before this
        ' call also clears ok1, even though the second pass did not fill it.
        For tmp As Integer = 0 To DataGridView1.Rows.Count - 2
            If (DataGridView1.Rows(tmp).Cells(10).Value.ToString() = "Yes") Then
                If (DataGridView1.Rows(tmp).Cells(5).Value = "na") Then
                    ok1 = False
                End If

            End If
        Next
        ' A cleared ok1 only shows the prompt and is then reset, so this function always returns
        ' True.
        If (ok1 = False) Then
            ' The box only informs the user; this method does not read any answer or change the
            ' grid afterwards.
            Dim msg1 As String = "We can securely auto import transactions from some of your accounts if you provide us with your online username and password."
            msg1 &= vbNewLine & vbNewLine & "Of course, you may add username and password anytime later as well."
            MsgBox(msg1, MsgBoxStyle.Information, "Information")
            ok1 = True
        End If
        Return ok1
    End Function

    ''' <summary>
    ''' Returns True when at least one visited row is marked "Yes" and neither cell 5 nor cell 6 is
    ''' "na". An empty grid, or one where only "No" rows remain, gives False.
    ''' </summary>
    Public Function checkall1(ByVal DataGridView1 As DataGridView) As Boolean
        Dim any1 As Boolean = False
        For tmp As Integer = 0 To DataGridView1.Rows.Count - 2
            If (DataGridView1.Rows(tmp).Cells(10).Value.ToString() = "Yes") Then
                ' Cells 5 and 6 are compared as objects, so a null cell just fails the match and
                ' counts as not "na".
                If (DataGridView1.Rows(tmp).Cells(5).Value = "na" OrElse DataGridView1.Rows(tmp).Cells(6).Value = "na") Then

                Else
                    any1 = True
                End If
            End If
        Next

        Return any1
    End Function
    ''' <summary>
    ''' Returns True only if no visited row is marked "No" and none has "na" in cell 5 or 6. A grid
    ''' with no visited rows returns True. Unlike checkall1, it calls ToString on cells 5 and 6 for
    ''' every row not marked "No", so a null there throws.
    ''' </summary>
    Public Function checkalls1(ByVal DataGridView1 As DataGridView) As Boolean
        Dim all1 As Boolean = True
        For tmp As Integer = 0 To DataGridView1.Rows.Count - 2
            If (DataGridView1.Rows(tmp).Cells(10).Value.ToString() = "No") Then
                all1 = False
            Else
                If (DataGridView1.Rows(tmp).Cells(5).Value.ToString() = "na" OrElse DataGridView1.Rows(tmp).Cells(6).Value.ToString() = "na") Then
                    all1 = False
                End If
            End If
        Next

        Return all1
    End Function
    ''' <summary>
    ''' Repeats the three passes of check1 line for line: marking cell 10, filling blanks, and the
    ''' credential prompt. A change to the bank rules or to the defaults must be made in both
    ''' methods to keep their results the same.
    ''' </summary>
    Function check121(ByVal DataGridView1 As DataGridView) As Boolean
        Dim ok1 As Boolean = True
        Dim strmsg As String = ""
        Dim name1 As String = ""
        Dim bank1 As String
        For tmp As Integer = 0 To DataGridView1.Rows.Count - 2
            bank1 = DataGridView1.Rows(tmp).Cells(7).Value.ToString
            Dim type1 As String = DataGridView1.Rows(tmp).Cells(2).Value.ToString
            name1 = DataGridView1.Rows(tmp).Cells(0).Value.ToString
            If (bank1 = "State Bank of India") Then
                If (type1.ToUpper.Contains("SAVINGS")) Then
                    strmsg = name1 + " is supported for automatic import." + vbCrLf
                    DataGridView1.Rows(tmp).Cells(10).Value = "Yes"
                Else
                    DataGridView1.Rows(tmp).Cells(10).Value = "No"
                    strmsg = name1 + " is not supported for automatic import.Please try manual import or automated import." + vbCrLf
                End If
            ElseIf (bank1 = "ICICI Bank") Then
                If (type1.ToUpper.Contains("SAVINGS")) Then
                    strmsg = name1 + " is supported for automatic import." + vbCrLf
                    DataGridView1.Rows(tmp).Cells(10).Value = "Yes"
                Else
                    DataGridView1.Rows(tmp).Cells(10).Value = "No"
                    strmsg = name1 + " is not supported for automatic import.Please try manual import or automated import." + vbCrLf
                End If
            ElseIf (bank1.Contains("Axis")) Then
                If (type1.ToUpper.Contains("OPERATIVE") OrElse type1.ToUpper.Contains("TERM")) Then
                    strmsg = name1 + " is supported for automatic import." + vbCrLf
                    DataGridView1.Rows(tmp).Cells(10).Value = "Yes"
                Else
                    DataGridView1.Rows(tmp).Cells(10).Value = "No"
                    strmsg = name1 + " is not supported for automatic import.Please try manual import or automated import." + vbCrLf
                End If
            ElseIf (bank1.Contains("America")) Then
                If (type1.ToUpper.Contains("CREDIT")) Then
                    strmsg = name1 + " is supported for automatic import." + vbCrLf
                    DataGridView1.Rows(tmp).Cells(10).Value = "Yes"
                Else
                    DataGridView1.Rows(tmp).Cells(10).Value = "No"
                    strmsg = name1 + " is not supported for automatic import.Please try manual import or automated import." + vbCrLf
                End If
            ElseIf (bank1.Contains("Fargo")) Then
                strmsg = name1 + " is supported for automatic import." + vbCrLf
                DataGridView1.Rows(tmp).Cells(10).Value = "Yes"
            ElseIf (bank1.Contains("Chase")) Then
                If (type1.ToUpper.Contains("CREDIT")) Then
                    strmsg = name1 + " is supported for automatic import." + vbCrLf
                    DataGridView1.Rows(tmp).Cells(10).Value = "Yes"
                Else
                    DataGridView1.Rows(tmp).Cells(10).Value = "No"
                    strmsg = name1 + " is not supported for automatic import.Please try manual import or automated import." + vbCrLf
                End If
            Else
                DataGridView1.Rows(tmp).Cells(10).Value = "No"
                strmsg = name1 + " is not supported for automatic import.Please try manual import or automated import." + vbCrLf
            End If

        Next

        ' Same defaults as check1: "0" for cell 3, today's date for cell 4, and "na" for cells 5
        ' and 6. A "Yes" row that needed "na" clears ok1, so this pass must follow the marking
        ' pass.
        For tmp As Integer = 0 To DataGridView1.Rows.Count - 2
            If (DataGridView1.Rows(tmp).Cells(3).Value.ToString() = "") Then
                DataGridView1.Rows(tmp).Cells(3).Value = "0"
            End If
            If (DataGridView1.Rows(tmp).Cells(4).Value.ToString() = "") Then
                DataGridView1.Rows(tmp).Cells(4).Value = Date.Now.Date
            End If
            If (DataGridView1.Rows(tmp).Cells(5).Value.ToString() = "") Then
                DataGridView1.Rows(tmp).Cells(5).Value = "na"
                If (DataGridView1.Rows(tmp).Cells(10).Value = "Yes") Then
                    ok1 = False

                End If
            End If
            If (DataGridView1.Rows(tmp).Cells(6).Value.ToString() = "") Then
                DataGridView1.Rows(tmp).Cells(6).Value = "na"
                If (DataGridView1.Rows(tmp).Cells(10).Value = "Yes") Then
                    ok1 = False

                End If
            End If
        Next

        ' As in check1, only cell 5 is rechecked for "Yes" rows, so a cell 5 that was already "na"
        ' still triggers the prompt.
        For tmp As Integer = 0 To DataGridView1.Rows.Count - 2
            If (DataGridView1.Rows(tmp).Cells(10).Value.ToString() = "Yes") Then
                If (DataGridView1.Rows(tmp).Cells(5).Value = "na") Then
                    ok1 = False
                End If

            End If
        Next
        If (ok1 = False) Then
            Dim msg1 As String = "We can securely auto import transactions from some of your accounts if you provide us with your online username and password."
            msg1 &= vbNewLine & vbNewLine & "Of course, you may add username and password anytime later as well."
            MsgBox(msg1, MsgBoxStyle.Information, "Information")
            ok1 = True
        End If
        Return ok1
    End Function
End Class
