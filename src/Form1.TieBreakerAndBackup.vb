' Runs a spoken tie breaker and writes an encrypted game backup. RoundNames and RoundPick are
' parallel arrays holding a name and that person's guess at the same index. AutoGenPic fills their
' first empty slot, and Button_PickNumber_Click copies them into GetText and GetTextPick to rank
' guesses by distance from a random host number. The checked entries of CheckedListBox1 mark who
' may answer, and ReturnAvieName strips each entry's prefix so it can be matched against
' RoundNames. Each spoken line is followed by a busy wait of interval milliseconds, with
' GB_TieBreaker disabled until the sequence ends, while RunBackUp flattens ListView1 and game
' fields to text, passes it through Encrypt and saves it under recoverpath.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' A Declare's ByVal String is copied back after the call, which Mono cannot do for text that
    ' is not ASCII, such as an encoded deal; LPStr passes the text one way only.
    Private Declare Function DapiSpeak Lib "vzdapi.dll" Alias "DapiSpeak" (<MarshalAs(UnmanagedType.LPStr)> ByVal txt As String, ByVal Timeout As Integer) As Boolean
    ''' <summary>
    ''' Avatar is a bare name from ReturnAvieName; MenuItem1_Click uses this to send text to one
    ''' named avatar rather than through DapiSpeak.
    ''' </summary>
    Private Declare Function DapiESP Lib "vzdapi.dll" Alias "DapiESP" (<MarshalAs(UnmanagedType.LPStr)> ByVal Avatar As String, <MarshalAs(UnmanagedType.LPStr)> ByVal txt As String, ByVal Timeout As Integer) As Boolean

#Region "Tie Breaker"
    ''' <summary>
    ''' Reads out every recorded guess, closest to a fresh random host number first.
    ''' </summary>
    Private Sub Button_PickNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_PickNumber.Click
        ' The Button_GetNumbers handler runs to completion before RoundNames and RoundPick are
        ' read below.
        Button_GetNumbers.PerformClick()
        GB_TieBreaker.Enabled = False
        Dim n As Integer
        Dim k As Integer
        Dim Temp As Integer
        Dim Temp2 As Integer
        Dim ts As TimeSpan
        ' Static keeps these between calls, but every use sets dt_now first, so no earlier value
        ' matters.
        Static dt_now As Date
        Static dt_new As Date

        Dim ran As New Random
        ' Both scratch arrays must start empty, because free slots are found below by searching
        ' for Nothing.
        Array.Clear(GetText, 0, GetText.Length)
        Array.Clear(GetTextPick, 0, GetTextPick.Length)

        ' Random.Next excludes its upper bound, so n is 1 to 100.
        n = ran.Next(1, 101)
        TB_Temp.Text = n

        dt_now = Now
        Dim TextToSpeak As String = "The Host picks " & TB_Temp.Text
        DapiSpeak(TextToSpeak, 5000)
        dt_new = Now '(get current time)
        ts = dt_new.Subtract(dt_now)
        ' Spins until interval milliseconds have passed since just before the speech call,
        ' blocking the UI thread; every later wait uses the same pattern.
        While ts.TotalMilliseconds < interval
            dt_new = Now
            ts = dt_new.Subtract(dt_now)
        End While
        k = 0
        While k < RoundNames.Length
            If RoundNames.GetValue(k) <> Nothing Then
                Temp = RoundPick.GetValue(k) - n
                ' The square root of the square is the absolute difference: a guess of 37 against
                ' 50 gives Temp = -13, Temp * Temp = 169 and Temp2 = 13.
                Temp2 = Math.Sqrt(Temp * Temp)
                ' The first empty slot in GetText, so names are packed from index 0 and their
                ' distances land at the same index.
                Temp = Array.IndexOf(GetText, Nothing)
                GetText.SetValue(RoundNames.GetValue(k), Temp)
                GetTextPick.SetValue(Temp2, Temp)
            End If
            k += 1
        End While
        ' Sorts by distance and moves each name with its key; unused slots keep distance 0 and a
        ' Nothing name, and the loop below skips them.
        Array.Sort(GetTextPick, GetText)
        k = 0
        While k < GetText.Length
            If GetText.GetValue(k) <> Nothing Then
                ' Finds the guess again by name; if a name appears twice, IndexOf returns the
                ' first one.
                n = Array.IndexOf(RoundNames, GetText.GetValue(k))
                TB_Temp.Text = RoundPick.GetValue(n)
                RichTextBox1.Text = GetTextPick.GetValue(k)
                dt_now = Now
                ' A distance of 0 means the guess matched the host number exactly.
                If GetTextPick.GetValue(k) = 0 Then
                    TextToSpeak = GetText.GetValue(k) + " Got it Spot On WTG !!"
                    DapiSpeak(TextToSpeak, 5000)
                Else
                    TextToSpeak = GetText.GetValue(k) + " Was '" + RichTextBox1.Text + "' Away, with a guess of " + TB_Temp.Text
                    DapiSpeak(TextToSpeak, 5000)
                End If
                dt_new = Now '(get current time)
                ts = dt_new.Subtract(dt_now)
                While ts.TotalMilliseconds < interval
                    dt_new = Now
                    ts = dt_new.Subtract(dt_now)
                End While
            End If
            k += 1
        End While
        dt_now = Now
        TextToSpeak = " ++ End of List ++ "
        DapiSpeak(TextToSpeak, 5000)
        dt_new = Now '(get current time)
        ts = dt_new.Subtract(dt_now)
        While ts.TotalMilliseconds < interval
            dt_new = Now
            ts = dt_new.Subtract(dt_now)
        End While
        GB_TieBreaker.Enabled = True

    End Sub

    ''' <summary>
    ''' Flips the check state of the item that just became selected.
    ''' </summary>
    Private Sub CheckedListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox1.SelectedIndexChanged
        If CheckedListBox1.SelectedIndex > -1 Then
            If CheckedListBox1.GetItemCheckState(CheckedListBox1.SelectedIndex) = CheckState.Checked Then
                CheckedListBox1.SetItemChecked(CheckedListBox1.SelectedIndex, False)
            Else
                CheckedListBox1.SetItemChecked(CheckedListBox1.SelectedIndex, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Speaks the checked names as the only ones who may answer, or says everyone may answer when
    ''' none is checked. EndList = 0 adds the closing line, but the wait after it runs either way.
    ''' </summary>
    Private Function WhoCan(ByVal EndList As Integer)
        GB_TieBreaker.Enabled = False

        Dim um As Integer, ts As TimeSpan
        Static dt_now As Date, dt_new As Date
        Dim TextToSpeak As String
        If CheckedListBox1.CheckedItems.Count > 0 Then
            dt_now = Now
            TextToSpeak = "Only The Following People May Answer"
            DapiSpeak(TextToSpeak, 5000)
            dt_new = Now '(get current time)
            ts = dt_new.Subtract(dt_now)
            While ts.TotalMilliseconds < interval
                dt_new = Now
                ts = dt_new.Subtract(dt_now)
            End While
            ' um starts at 0 as a fresh local, so every item is visited.
            While um < CheckedListBox1.Items.Count
                If CheckedListBox1.GetItemCheckState(um) = CheckState.Checked Then
                    dt_now = Now
                    ' Only the name after the " - " prefix is spoken.
                    TextToSpeak = ReturnAvieName(CheckedListBox1.Items(um))
                    DapiSpeak(TextToSpeak, 5000)
                    dt_new = Now '(get current time)
                    ts = dt_new.Subtract(dt_now)
                    While ts.TotalMilliseconds < interval
                        dt_new = Now
                        ts = dt_new.Subtract(dt_now)
                    End While
                End If
                um += 1
            End While
            dt_now = Now
            If EndList = 0 Then
                TextToSpeak = " ++ End Of List ++ "
                DapiSpeak(TextToSpeak, 5000)
            End If
            dt_new = Now '(get current time)
            ts = dt_new.Subtract(dt_now)
            While ts.TotalMilliseconds < interval
                dt_new = Now
                ts = dt_new.Subtract(dt_now)
            End While
        Else
            dt_now = Now
            TextToSpeak = "Everyone May Answer"
            DapiSpeak(TextToSpeak, 5000)
            dt_new = Now '(get current time)
            ts = dt_new.Subtract(dt_now)
            While ts.TotalMilliseconds < interval
                dt_new = Now
                ts = dt_new.Subtract(dt_now)
            End While
        End If
        GB_TieBreaker.Enabled = True
    End Function

    ''' <summary>
    ''' Speaks each checked person whose stripped name is not yet in RoundNames, then a closing line
    ''' chosen by whether anyone was named.
    ''' </summary>
    Private Sub Button_NeedsToAnswer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_NeedsToAnswer.Click
        Button_GetNumbers.PerformClick()
        GB_TieBreaker.Enabled = False
        Dim um As Integer, Exist As Integer, ts As TimeSpan
        Static dt_now As Date, dt_new As Date
        If CheckedListBox1.CheckedItems.Count > 0 Then
            dt_now = Now
            Dim TextToSpeak As String = "Checking Who Still needs to Send in a Number"
            DapiSpeak(TextToSpeak, 5000)
            dt_new = Now '(get current time)
            ts = dt_new.Subtract(dt_now)
            While ts.TotalMilliseconds < interval
                dt_new = Now
                ts = dt_new.Subtract(dt_now)
            End While
            While um < CheckedListBox1.Items.Count
                If CheckedListBox1.GetItemCheckState(um) = CheckState.Checked Then
                    ' IndexOf returns -1 when the name has no recorded guess.
                    If Array.IndexOf(RoundNames, ReturnAvieName(CheckedListBox1.Items(um))) = -1 Then
                        Exist = 1
                        dt_now = Now
                        TextToSpeak = ReturnAvieName(CheckedListBox1.Items(um))
                        DapiSpeak(TextToSpeak, 5000)
                        dt_new = Now '(get current time)
                        ts = dt_new.Subtract(dt_now)
                        While ts.TotalMilliseconds < interval
                            dt_new = Now
                            ts = dt_new.Subtract(dt_now)
                        End While
                    End If
                End If
                um += 1
            End While
            dt_now = Now
            ' Exist is set to 1 only when at least one checked person was missing.
            If Exist > 0 Then
                TextToSpeak = " ++ End Of List ++ "
                DapiSpeak(TextToSpeak, 5000)
            Else
                TextToSpeak = "Everyone has Sent in a Number"
                DapiSpeak(TextToSpeak, 5000)
            End If
            dt_new = Now '(get current time)
            ts = dt_new.Subtract(dt_now)
            While ts.TotalMilliseconds < interval
                dt_new = Now
                ts = dt_new.Subtract(dt_now)
            End While

        Else
            MsgBox("No Selected Avatars - Everyone can answer")
        End If
        GB_TieBreaker.Enabled = True
        ' Picking is enabled afterwards, also when no one was checked.
        Button_PickNumber.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns the tie breaker controls to the state before a start, leaving only the start button
    ''' and the list usable.
    ''' </summary>
    Private Sub Button_ReSetTie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ReSetTie.Click
        'Set everything to false and set start button to true
        Button_PickNumber.Enabled = False
        Button_ListWhoCanAnswer.Enabled = False
        Button_GetNumbers.Enabled = False
        Button_NeedsToAnswer.Enabled = False
        CheckedListBox1.Enabled = True

        Button_StartTie.Enabled = True

    End Sub

    Private Sub Button_ListWhoCanAnswer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ListWhoCanAnswer.Click
        WhoCan(0)

    End Sub

    ''' <summary>
    ''' Sends the request for a number by DapiESP to each checked person with no guess yet, and
    ''' shows a message if none is missing.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        '***************TieBreaker*********************
        Button_GetNumbers.PerformClick()
        GB_TieBreaker.Enabled = False
        Dim um As Integer, Exist As Integer
        Static dt_now As Date, dt_new As Date
        If CheckedListBox1.CheckedItems.Count > 0 Then
            While um < CheckedListBox1.Items.Count
                If CheckedListBox1.GetItemCheckState(um) = CheckState.Checked Then
                    If Array.IndexOf(RoundNames, ReturnAvieName(CheckedListBox1.Items(um))) = -1 Then
                        Exist = 1
                        dt_now = Now
                        Dim ts As TimeSpan
                        Dim TextToSpeak As String
                        Dim AviToSpeak As String = ReturnAvieName(CheckedListBox1.Items(um))
                        TextToSpeak = "TieBreaker - Please ESP me a Number between 1 & 100"
                        DapiESP(AviToSpeak, TextToSpeak, 5000)
                        dt_new = Now '(get current time)
                        ts = dt_new.Subtract(dt_now)
                        While ts.TotalMilliseconds < interval
                            dt_new = Now
                            ts = dt_new.Subtract(dt_now)
                        End While
                    End If
                End If
                um += 1
            End While
            ' Exist stays 0 when every checked name is already in RoundNames.
            If Exist <> 1 Then
                MsgBox("Everyone has Answered")
            End If
        Else
            MsgBox("No Selected Avatars - Everyone can answer")
        End If

        '*********************************************
        GB_TieBreaker.Enabled = True
        Button_PickNumber.Enabled = True
    End Sub


    Private Function ReturnAvieName(ByVal aviename As String)
        'Takes aviename and finds the starting point (after " - "
        'and returns just name, used because of the XX - *1*..etc
        Dim Dash As Integer
        Dash = InStr(aviename, " - ")
        ' For example, "12 - Bob" gives Dash = 3, and Mid from 6 returns "Bob". When " - " is
        ' absent, InStr returns 0 and the text from its third character on is returned.
        Return Mid(aviename, Dash + 3)
    End Function

    ''' <summary>
    ''' For each checked person with no guess, AutoGenPic records a random number and the choice is
    ''' spoken. The list of all guesses is then rebuilt in RTB_TieBreaker, even when no one was
    ''' checked.
    ''' </summary>
    Private Sub MI_AutoFill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_AutoFill.Click
        Button_GetNumbers.PerformClick()
        GB_TieBreaker.Enabled = False
        Dim um As Integer, Exist As Integer, Avie As String
        Static dt_now As Date, dt_new As Date
        If CheckedListBox1.CheckedItems.Count > 0 Then
            dt_now = Now
            Dim ts As TimeSpan
            Dim TextToSpeak As String = "Checking Who Hasn't Sent in a Number & AutoGenerating"
            DapiSpeak(TextToSpeak, 5000)
            dt_new = Now '(get current time)
            ts = dt_new.Subtract(dt_now)
            While ts.TotalMilliseconds < interval
                dt_new = Now
                ts = dt_new.Subtract(dt_now)
            End While
            While um < CheckedListBox1.Items.Count
                If CheckedListBox1.GetItemCheckState(um) = CheckState.Checked Then
                    Avie = ReturnAvieName(CheckedListBox1.Items(um))
                    If Array.IndexOf(RoundNames, Avie) = -1 Then
                        Exist = 1
                        dt_now = Now
                        AutoGenPic(Avie)
                        TextToSpeak = Avie & " Has not answered and a Number has been randomly picked for them"
                        DapiSpeak(TextToSpeak, 5000)
                        dt_new = Now '(get current time)
                        ts = dt_new.Subtract(dt_now)
                        While ts.TotalMilliseconds < interval
                            dt_new = Now
                            ts = dt_new.Subtract(dt_now)
                        End While
                    End If
                End If
                um += 1
            End While
            dt_now = Now
            If Exist > 0 Then
                TextToSpeak = " ++ End Of List ++ "
                DapiSpeak(TextToSpeak, 5000)
            Else
                TextToSpeak = "Everyone has Already Sent in a Number"
                DapiSpeak(TextToSpeak, 5000)
            End If
            dt_new = Now '(get current time)
            ts = dt_new.Subtract(dt_now)
            While ts.TotalMilliseconds < interval
                dt_new = Now
                ts = dt_new.Subtract(dt_now)
            End While

        Else
            MsgBox("No Selected Avatars - Everyone can answer")
        End If

        ' Sorting by name reorders RoundPick alongside so each pick stays with its name; Nothing
        ' entries sort first and are skipped below.
        Array.Sort(RoundNames, RoundPick)
        RTB_TieBreaker.Clear()
        um = 0
        While um < RoundNames.Length
            If RoundNames.GetValue(um) <> Nothing Then
                Avie = RoundNames.GetValue(um)
                RTB_TieBreaker.AppendText(Avie & " - ")
                ' Each line reads "name - number".
                RTB_TieBreaker.AppendText(RoundPick.GetValue(um))
                RTB_TieBreaker.AppendText(vbCrLf)
            End If
            um += 1
        End While
        GB_TieBreaker.Enabled = True
        Button_PickNumber.Enabled = True
    End Sub

    ''' <summary>
    ''' Draws numbers 1 to 100 until one is not already in RoundPick, so an auto pick repeats no
    ''' stored pick, then stores name and pick in the first slot whose name is Nothing.
    ''' </summary>
    Private Function AutoGenPic(ByVal Avie As String)
        Dim n As Integer
        Dim Temp As Integer
        Dim ran As New Random
        n = ran.Next(1, 101)
        While Array.IndexOf(RoundPick, n) > -1
            n = ran.Next(1, 101)
        End While
        Temp = Array.IndexOf(RoundNames, Nothing)
        RoundNames.SetValue(Avie, Temp)
        RoundPick.SetValue(n, Temp)
    End Function
#End Region
    ''' <summary>
    ''' Encrypts with DES using the UTF-8 bytes of the key's first 8 characters and a fixed IV,
    ''' returning Base64. Any exception, such as a key that does not yield exactly 8 bytes, makes it
    ''' return the exception's message instead.
    ''' </summary>
    Private Shared Function Encrypt(ByVal strText As String, ByVal strEncrKey As String) As String
        Dim byKey() As Byte = {}
        Dim IV() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}

        Try
            byKey = System.Text.Encoding.UTF8.GetBytes(Microsoft.VisualBasic.Left(strEncrKey, 8))
            Dim des As New System.Security.Cryptography.DESCryptoServiceProvider()
            Dim inputByteArray() As Byte = System.Text.Encoding.UTF8.GetBytes(strText)
            Dim ms As New System.IO.MemoryStream()
            Dim cs As New System.Security.Cryptography.CryptoStream(ms, des.CreateEncryptor(byKey, IV), System.Security.Cryptography.CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            ' FlushFinalBlock writes the last padded block; without it the final bytes would be
            ' missing from ms.
            cs.FlushFinalBlock()
            Return Convert.ToBase64String(ms.ToArray())
        Catch e As Exception
            Return e.Message
        End Try
    End Function
    ''' <summary>
    ''' Reverses Encrypt: Base64 decode, DES decrypt with the same key rule and IV, then UTF-8
    ''' decode. Bad Base64 or a wrong key returns the exception's message as the result.
    ''' </summary>
    Private Shared Function Decrypt(ByVal strText As String, ByVal sDecrKey As String) As String
        Dim byKey() As Byte = {}
        Dim IV() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}
        ' This array is replaced by the decoded bytes before it is used.
        Dim inputByteArray(strText.Length) As Byte
        Try
            byKey = System.Text.Encoding.UTF8.GetBytes(Microsoft.VisualBasic.Left(sDecrKey, 8))
            Dim des As New System.Security.Cryptography.DESCryptoServiceProvider()
            inputByteArray = Convert.FromBase64String(strText)
            Dim ms As New System.IO.MemoryStream()
            Dim cs As New System.Security.Cryptography.CryptoStream(ms, des.CreateDecryptor(byKey, IV), System.Security.Cryptography.CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            cs.FlushFinalBlock()
            Dim encoding As System.Text.Encoding = System.Text.Encoding.UTF8
            Return encoding.GetString(ms.ToArray())
        Catch e As Exception
            Return e.Message
        End Try
    End Function
    ''' <summary>
    ''' Returns the index of the first ListView1 item whose Text equals Avie exactly, or -1. Setting
    ''' j to Count ends the loop: with items "A", "B", "C" and Avie "B", i = 1, j becomes 3, Next
    ''' makes it 4 and the loop stops.
    ''' </summary>
    Private Function AvieIndex(ByVal Avie As String)
        Dim j As Integer
        Dim i As Integer
        i = -1
        For j = 0 To ListView1.Items.Count - 1
            If ListView1.Items(j).Text = Avie Then
                i = j
                j = ListView1.Items.Count
            End If
        Next
        Return i
    End Function
    ''' <summary>
    ''' Writes one text line per ListView1 row, then key = value lines for the round, stage, timer,
    ''' last amount, last avatar, jackpot, winners and deleted entries, encrypts the whole text and
    ''' saves it.
    ''' </summary>
    Private Function RunBackUp()
        Dim i As Integer
        Dim j As Integer
        Dim str As String
        'save changes
        For i = 0 To ListView1.Items.Count - 1
            For j = 1 To ListView1.Columns.Count - 1
                ' Columns from 1 on come first, each followed by a comma, and column 0 goes last:
                ' a row "Bob", "5", "x" becomes "5,x,Bob".
                str = str + ListView1.Items(i).SubItems.Item(j).Text + ","
            Next
            str = str + ListView1.Items(i).SubItems.Item(0).Text + vbLf
        Next
        ' This marker line separates the row lines from the key = value lines.
        str = str + " *** END OF LISTVIEW *** " & vbLf
        str = str + "Round Number = " & RoundNumber.ToString & vbLf
        str = str + "Stage = " & Button_DealCards.Text & vbLf
        str = str + "TimerStarted = " & TimerStarted.ToString & vbLf
        str = str + "Last Amount = " & LastAmount.ToString & vbLf
        str = str + "Last Avie = " & LastAvie.ToString & vbLf
        str = str + "Jackpot = " + TB_TokenAmount.Text + vbLf
        For i = 0 To AlreadyWon.Length - 1
            If AlreadyWon.GetValue(i) <> Nothing Then

                str = str & "DP Winner = " & AlreadyWon.GetValue(i).ToString & vbLf
            End If
        Next
        For i = 0 To DeletedAvi.Length - 1
            If DeletedAvi.GetValue(i) <> Nothing Then

                ' DeletedPoints and DeletedAvi are read by the same index, joined by "|".
                str = str & "Deleted Avie = " & DeletedPoints.GetValue(i).ToString & "|" & DeletedAvi.GetValue(i).ToString & vbLf
            End If
        Next
        Try
            ' If encryption fails, the exception message from Encrypt is what gets saved.
            RTB_FileTemp.Text = Encrypt(str, "jdn82pmdemn92")
            ' PlainText saves the Base64 string as plain text in Blitz21Host.hbu.
            RTB_FileTemp.SaveFile(recoverpath + "\Blitz21Host.hbu", RichTextBoxStreamType.PlainText)
        Catch ex As Exception
            ' Save errors are swallowed so play continues; the message appears only when
            ' CB_BackupFail is checked.
            If CB_BackupFail.Checked Then
                MsgBox("Error saving backup, File already in use" + vbCrLf + "Crash Avoided (Game should continue ok)")
            End If
        End Try
    End Function
End Class
