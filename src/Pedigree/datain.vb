' Loads a delimited pedigree text file and turns it into the shared PedGlob tables of individuals,
' parents and trait fields. ReadHeader runs first: it reads the header line, picks a space, comma
' or tab delimiter kept in a class field, names the fields and counts the non-blank data lines.
' ReadPed then sizes its arrays from those counts and parses every data line into ID, sire, dam
' and Record, marking text columns. PVseq normalises unknown parents, gives each parent a row
' index, prepends rows for parents without a row of their own, and calls ReOrder when a parent
' does not come before its offspring. GetMaxFS reads the finished seqsire and seqdam arrays to
' report family and mate maxima, with progress and errors going to ActivityBox, message boxes and
' small text files.
Option Explicit On 

Namespace Pedigree
''' <summary>
''' The methods share PedGlob state and the class-level working fields, so they run in the order
''' ReadHeader, ReadPed, PVseq, then GetMaxFS; PVseq calls ReOrder itself.
''' </summary>
Public Class DataIn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads only the first line of PedGlob.OpenedFile to fix the delimiter and field names, then
    ''' reads the rest of the file just to count data lines into nobs.
    ''' </summary>
    Sub ReadHeader()
        ' The wait cursor is left on; ReadPed sets it back to the default at its end.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Me.ActivityBox.Items.Clear()
        Me.ActivityBox.Items.Add("Parsing header line ... ")
        ' File number 1 is also used by ReadPed and PVseq, so it is closed at the end of this
        ' method before any of them opens it again.
        FileOpen(1, PedGlob.OpenedFile, OpenMode.Input)
        ' An empty file gives an empty header; ReadPed then reports it.
        PedGlob.HoldStr = If(EOF(1), "", LineInput(1))
        Dim i As Integer
        ' A header whose first non-blank character is a digit looks like a data line, so the user
        ' is warned but parsing goes on.
        b = Mid(Trim(PedGlob.HoldStr), 1, 1)
        If b < "0" Or b > "9" Then
        Else
            MsgBox("Warning:  you may not have a proper header line in your input file:" + vbCrLf + vbCrLf + PedGlob.HoldStr + vbCrLf + vbCrLf + "First character is numeric.")
        End If
        ' The very large bound lets the field loops below index FieldName without knowing the
        ' field count in advance; it is cut back to NumFields + 2 once parsing is done.
        ReDim PedGlob.FieldName(1000000)
        ' Space is the default delimiter. Any comma or tab anywhere in the header switches it, and
        ' the last one seen wins, so a header mixing both is flagged, only once, through mode00.
        delimiter = " "
        Dim mode0, mode00 As Integer
        mode0 = 0
        mode00 = 0
        For i = 1 To Len(PedGlob.HoldStr)
            b = Mid(PedGlob.HoldStr, i, 1)
            ' A line-feed character still inside the line that was read suggests line endings
            ' other than CR LF; mode0 limits this warning to a single message.
            If mode0 = 0 And Asc(b) = 10 Then MsgBox("You seem to have incorrect end-of-line delimiters.  Maybe your file was processed in Unix?" & Chr(13) & Chr(13) & "Try opening the file in Wordpad, and saving it without the formatting.  Then try again!") : mode0 = 1
            If b = "," Then
                If mode00 = 0 And delimiter = Chr(9) Then
                    MsgBox("I find both tabs and commas as delimiters.  You will have to correct this.") : mode00 = 1
                End If
                delimiter = ","
            End If
            If b = Chr(9) Then
                If mode00 = 0 And delimiter = "," Then
                    MsgBox("I find both tabs and commas as delimiters.  You will have to correct this.") : mode00 = 1
                End If
                delimiter = Chr(9)
            End If
        Next i
        astr = "space"
        If delimiter = "," Then astr = "comma"
        If delimiter = Chr(9) Then astr = "tab"
        Me.ActivityBox.Items.Add("File assumed to be delimited by " & UCase(astr & "s"))
        PedGlob.NumFields = 0
        ' bbb collects a " | "-separated echo of the parsed fields for the log and for error
        ' messages; it plays no part in building FieldName.
        bbb = "| "
        Lena = Len(PedGlob.HoldStr)
        ' Space mode is a small state machine: mode is 1 while inside a field, mode2 is 1 while
        ' inside double quotes, and bb gathers the current field. Runs of spaces are skipped
        ' because a space with mode + mode2 = 0 does nothing. Example: "ID SIRE DAM" gives fields
        ' ID, SIRE and DAM, the last one closed by the end-of-line branch rather than by a space.
        If delimiter = " " Then
            mode = 0
            mode2 = 0
            bb = ""
            nquotes = 0
            For i = 1 To Lena
                b = Mid(PedGlob.HoldStr, i, 1)
                ' nquotes counts double-quote characters, so an odd total means a quote was
                ' never closed.
                If b = """" Then nquotes = nquotes + 1
                ' The i < Lena test sends the final character to the end-of-line branch, so a
                ' one-letter last field, such as the B in "A B", is still counted there.
                If mode + mode2 = 0 And i < Lena Then
                    If b <> " " And b <> "" Then
                        PedGlob.NumFields = PedGlob.NumFields + 1
                        mode = 1
                        ' An opening quote starts a field whose spaces are kept; the quote itself
                        ' is not part of the name.
                        If b = """" Then
                            mode2 = 1
                            bb = ""
                            bbb = bbb & b
                        Else
                            bb = b
                        End If
                    End If
                Else ' now mode is 1, delimiter not permitted within quotes.
                    If b = """" Then
                        ' Flips mode2 between 0 and 1. A quote met inside an unquoted field
                        ' therefore opens a new quoted field, which is counted just below.
                        mode2 = -mode2 + 1
                        mode = mode2
                        If mode2 = 1 Then
                            bbb = bbb & bb & " | " & b
                            PedGlob.NumFields = PedGlob.NumFields + 1 : bb = ""
                        End If
                        If mode2 = 0 Then
                            ' A closing quote stores the field at once, and mode returns to 0, so
                            ' the next non-space character starts another field.
                            PedGlob.FieldName(PedGlob.NumFields) = Trim(bb)
                            bbb = bbb & bb & b & " | "
                        End If
                    ElseIf i = Lena Or (b = " " And mode2 = 0) Then
                        If i = Lena And mode = 0 And b <> " " Then PedGlob.NumFields = PedGlob.NumFields + 1
                        mode = 0
                        If i = Lena And b <> " " Then
                            bb = bb & b
                        End If
                        ' The emptiness test keeps a quoted name already stored at its closing
                        ' quote from being overwritten by the empty bb when a space or the line
                        ' end follows that quote.
                        If Trim(PedGlob.FieldName(PedGlob.NumFields)) = "" Then
                            PedGlob.FieldName(PedGlob.NumFields) = Trim(bb)
                            bbb = bbb & bb & " | "
                            bb = ""
                        End If
                    Else
                        bb = bb + b
                        'if inside quotes, automatically this is text.  If a comma also, yuck!
                    End If
                End If
            Next i
            ' When the line ends on a quote, its field was already added to bbb when the quote
            ' closed.
            If b <> """" Then bbb = bbb & bb
            If nquotes Mod 2 <> 0 Then
                MsgBox(PedGlob.HoldStr & Chr(13) & Chr(13) & bbb & Chr(13) & Chr(13) & _
                "You do not have an even number of parentheses in the header line. Please fix this.")
            End If
        Else
            ' Comma and tab mode splits on every delimiter with no quote handling, so an empty
            ' field between two delimiters still counts. Example: "ID,SIRE,DAM,WT" gives 4 fields,
            ' and a trailing comma would add a fifth, empty one.
            PedGlob.NumFields = 1
            For i = 1 To Lena
                b = Mid(PedGlob.HoldStr, i, 1)
                If b = delimiter Then
                    bbb = bbb & PedGlob.FieldName(PedGlob.NumFields) & " | "
                    PedGlob.NumFields = PedGlob.NumFields + 1
                Else
                    PedGlob.FieldName(PedGlob.NumFields) = _
                    PedGlob.FieldName(PedGlob.NumFields) & b
                End If
            Next i
            ' A trailing delimiter leaves an extra last field, which is kept in the count but set
            ' empty.
            If Mid(PedGlob.HoldStr, Lena, 1) = delimiter Then
                PedGlob.FieldName(PedGlob.NumFields) = ""
            End If
            bbb = bbb & PedGlob.FieldName(PedGlob.NumFields) & " | "
        End If
        For i = 1 To PedGlob.NumFields
            ' Trimming here also strips spaces padding tab- or comma-separated names.
            PedGlob.FieldName(i) = Trim(PedGlob.FieldName(i))
        Next i
        Me.ActivityBox.Items.Add(" " & Str(PedGlob.NumFields) & " fields: " & bbb)
        'build array for pedigree record'
        '--------part for counting how many records in the file---------------
        ReDim Preserve PedGlob.FieldName(0 To PedGlob.NumFields + 2)
        ' nobs counts only non-blank lines after the header. ReadPed sizes every per-individual
        ' array from it and skips blank lines the same way, so its line counter and nobs stay in
        ' step.
        PedGlob.nobs = 0
        Do While EOF(1) = False
            PedGlob.HoldStr = LineInput(1)
            If PedGlob.HoldStr <> "" Then PedGlob.nobs = PedGlob.nobs + 1
        Loop
        FileClose(1)
        '---------- BELOW TO CHECK HOW MANY RECORDS IN THE FILE----------
        Me.ActivityBox.Items.Add("Counting data lines ...  " & Str(PedGlob.nobs) & " records.")
    End Sub

    Dim InputStr, tmp As String
    ''' <summary>
    ''' Record2 is sized in ReadPed but filled and read by PVseq, as a copy of Record while rows are
    ''' shifted down.
    ''' </summary>
    Dim Record2(,) As String
    ''' <summary>
    ''' delimiter, set by ReadHeader, decides which parser ReadPed uses, so ReadHeader must have run
    ''' on the same file. In both methods b, bb and bbb hold the current character, the current
    ''' field and the log echo.
    ''' </summary>
    Dim delimiter, b, bb, bbb, astr As String
    Dim Lena As Integer
    ''' <summary>
    ''' mode and mode2 are the in-field and in-quotes flags of the space-delimited parsers.
    ''' reportNobs is set to 0 in PVseq, so its progress lines appear whenever there is at least one
    ''' row.
    ''' </summary>
    Dim mode, mode2, nquotes, reportNobs As Integer
    ''' <summary>
    ''' Parses every data line into PedGlob.ID, sire, dam and Record(row, field) for fields 4
    ''' onward, and marks a column "A" once any value in it looks like text. ReadError becomes 1 on
    ''' any problem, but parsing continues to the end unless the user cancels, so all errors of a
    ''' file are logged in one run.
    ''' </summary>
    Public Sub ReadPed(ByRef ReadError As Integer)
        ' Method to read the pedigree file, check the pedigree file
        ' checking for readability and presence of missing values.
        ' Do not presume that missing values are called to be missing,
        ' Find out from Record(i, j) = "" or "-999999", or "0" or "."
        PedGlob.Missing = "-999999"
        ' DataType(k) starts as "N" for every field and only ever changes to "A" while reading, so
        ' one text value is enough to make a whole column text.
        ReDim PedGlob.DataType(PedGlob.NumFields)
        ReDim PedGlob.ID(PedGlob.nobs)
        ReDim PedGlob.sire(PedGlob.nobs)
        ReDim PedGlob.dam(PedGlob.nobs)
        ' Record columns 1 to 3 stay empty here because ID, sire and dam go to their own arrays;
        ' PVseq fills those columns at its end.
        ReDim PedGlob.Record(PedGlob.nobs, PedGlob.NumFields)
        ReDim Record2(PedGlob.nobs, PedGlob.NumFields)
        Dim HoldStr, errorMessage As String
        Dim istext, kl, nr, i, j, k, oldNumFields, periodCount, plusOrMinusCount, errCode As Integer
        oldNumFields = PedGlob.NumFields
        nr = 0
        ReadError = 0 ' ReadError flags whether there are errors causing program to exit.
        errCode = 0
        ' The text matches the YesNoCancel results: Yes (6) keeps showing boxes, No (7) suppresses
        ' further boxes through the nr <> 7 tests, and Cancel (2) leaves the read loop.
        errorMessage = "           Error logged at end of file 'DATA_ERR.TXT'." & Chr(13) & Chr(13)
        errorMessage = errorMessage & "Click 'Yes' to see the next error." & Chr(13) & Chr(13)
        errorMessage = errorMessage & "Click 'No' to simply log all errors in file 'DATA_ERR.TXT'." & Chr(13) & Chr(13)
        errorMessage = errorMessage & "Click 'Cancel' abort the opening of this file."
        'ARRAY TO RECORD DATA TYPE
        For i = 1 To PedGlob.NumFields
            PedGlob.DataType(i) = "N"
        Next i
        FileOpen(1, PedGlob.OpenedFile, OpenMode.Input)
        If EOF(1) = True Then
            MsgBox("No information in file", MsgBoxStyle.OkOnly)
            ReadError = 1
            ' Closing before the early exit leaves file number 1 free for later opens.
            FileClose(1)
            Exit Sub
        End If
        ' This first line is the header ReadHeader already parsed, so it is skipped; the local
        ' HoldStr keeps it and it is echoed to the log after the loop.
        HoldStr = LineInput(1)
        ' nobs is 0 when only blank lines follow the header.
        If EOF(1) = True Or PedGlob.nobs = 0 Then
            MsgBox("No data in file", MsgBoxStyle.OkOnly)
            ReadError = 1
            FileClose(1)
            Exit Sub
        End If
        j = 0
        Me.ActivityBox.Items.Add("Parsing data lines ...")
        Do
            j = j + 1
            ' The line counter in DataLineText is refreshed every 100 lines and on the last one,
            ' keeping screen updates cheap.
            If (j Mod 100 = 0 Or j = PedGlob.nobs) Then
                Me.DataLineText.Text = Str(j)
            End If
            PedGlob.HoldStr = LineInput(1)
            ' A blank line is not counted in nobs, so it takes no line number.
            If PedGlob.HoldStr = "" Then j = j - 1 : Continue Do
            ' Leading and trailing spaces are removed, so in space mode the first field begins at
            ' the first non-blank character.
            PedGlob.HoldStr = Trim(PedGlob.HoldStr)
            ' first step, we get the array data into our temporary array including the ID, SIRE, and DAM
            mode = 0 : mode2 = 0 : i = 0 : bb = ""
            istext = 0 ' istext flags presence of text within text fields
            periodCount = 0 : plusOrMinusCount = 0 ' need to delineate one of these appearing twice within a number data field.
            bbb = "| "
            ' Space mode repeats the state machine of ReadHeader, but also stores each field by
            ' position: 1 is ID, 2 sire, 3 dam, and later ones go to Record(j, i).
            If delimiter = " " Then
                Lena = Len(PedGlob.HoldStr) 'just to save time
                For kl = 1 To Lena
                    b = Mid(PedGlob.HoldStr, kl, 1)
                    'check whether numeric data type is being transformed to text data type
                    If b < "0" Or b > "9" Then
                        If b <> "+" And b <> "-" And b <> "." And b <> " " Then 'found text in a numeric field
                            istext = 1
                        End If
                        If b = "." Then
                            periodCount = periodCount + 1
                        End If
                        If b = "+" Or b = "-" Then
                            plusOrMinusCount = plusOrMinusCount + 1
                        End If
                        If periodCount > 1 Or plusOrMinusCount > 1 Then istext = 1
                    End If
                    ' end of changing data type check
                    If mode + mode2 = 0 And kl < Lena Then 'assume end of line after one line delimiter, else read to EOL
                        ' istext is cleared whenever no field is open, so the test above only
                        ' counts characters inside a field; the first character of a new field is
                        ' tested again just below.
                        istext = 0 'assume value 0 begins by space is not text
                        If b <> " " And b <> "" Then
                            i = i + 1
                            ' A line with more fields than the header widens Record and DataType
                            ' so the store below stays in bounds; the count mismatch itself is
                            ' reported after the line.
                            If i > PedGlob.NumFields And i > oldNumFields Then
                                oldNumFields = i
                                ReDim PedGlob.Record(PedGlob.nobs, oldNumFields)
                                ReDim Preserve PedGlob.DataType(oldNumFields)
                            End If
                            mode = 1
                            If b = """" Then
                                mode2 = 1 'test for start of string constant
                                bb = ""
                                istext = 1 'found text data type opening string constant " symbol
                                bbb = bbb & b
                            Else ' b is not a quote -- could be 0 thru 9, +, -, ., a-z, A-Z, etc.
                                If (b < "0" Or b > "9") And (b <> "+") And (b <> "-") And (b <> ".") And (b <> " ") Then
                                    istext = 1
                                End If
                                bb = b
                            End If
                        End If
                    ElseIf b = """" Then ' mode is 1, delimiter not permitted within quotes.
                        mode2 = -1 * mode2 + 1 ' toggle mode2 between 0 and 1 from within text
                        mode = mode2
                        ' As in ReadHeader, a quote met after unquoted field text starts a new
                        ' field.
                        If mode2 = 1 Then
                            bbb = bbb & bb & " | " & b
                            i = i + 1
                            If i > PedGlob.NumFields And i > oldNumFields Then
                                oldNumFields = i
                                ReDim PedGlob.Record(PedGlob.nobs, oldNumFields)
                                ReDim Preserve PedGlob.DataType(oldNumFields)
                            End If
                            ' The new field starts empty with fresh text and number counters, so
                            ' characters of the previous field do not count toward it.
                            bb = "" : istext = 0
                            periodCount = 0 : plusOrMinusCount = 0
                        End If
                        If mode2 = 0 Then ' this quote symbol is the closing quote symbol for a string constant.
                            If i = 1 Then
                                PedGlob.ID(j) = Trim(bb)
                            End If
                            If i = 2 Then
                                PedGlob.sire(j) = Trim(bb)
                            End If
                            If i = 3 Then
                                PedGlob.dam(j) = Trim(bb)
                            End If
                            If i > 3 Then
                                PedGlob.Record(j, i) = Trim(bb)
                                ' A quoted value always makes its column text, even when its
                                ' content is a number.
                                PedGlob.DataType(i) = "A"
                            End If
                            bbb = bbb & bb & b & " | "
                        End If
                    ElseIf kl = Lena Or (b = " " And mode2 = 0) Then
                        ' A one-character field at the very end of the line is opened and closed
                        ' in this single step.
                        If kl = Lena And mode = 0 And b <> " " Then
                            i = i + 1
                            bb = ""
                        End If
                        If i > PedGlob.NumFields And i > oldNumFields Then
                            oldNumFields = i
                            ReDim PedGlob.Record(PedGlob.nobs, oldNumFields)
                            ReDim Preserve PedGlob.DataType(oldNumFields)
                        End If
                        mode = 0
                        If kl = Lena And b <> " " Then
                            bb = bb & b
                        End If
                        If i = 1 Then
                            PedGlob.ID(j) = Trim(bb)
                        End If
                        If i = 2 Then
                            PedGlob.sire(j) = Trim(bb)
                        End If
                        If i = 3 Then
                            PedGlob.dam(j) = Trim(bb)
                        End If
                        If i > 3 Then
                            PedGlob.Record(j, i) = Trim(bb)
                            If istext = 1 Then PedGlob.DataType(i) = "A"
                            ' A lone period is read as missing and replaced by PedGlob.Missing; it
                            ' does not make the column text, since one period passes the number
                            ' test.
                            If Trim(bb) = "." Then PedGlob.Record(j, i) = PedGlob.Missing
                        End If
                        ' A trailing space at the line end adds no empty field to the echo.
                        If kl < Lena Or b <> " " Then bbb = bbb & bb & " | "
                        bb = "" : istext = 0
                        periodCount = 0 : plusOrMinusCount = 0
                    Else
                        ' Any other character, including a space inside quotes, joins the current
                        ' field.
                        bb = bb + b
                    End If
                Next kl
                If b <> """" Then bbb = bbb & bb
            Else
                ' This block of code is when the file is comma of tab delimited, but unquoted.
                bb = "" : i = 1 : istext = 0
                periodCount = 0 : plusOrMinusCount = 0
                ' Each delimiter closes the current field and stores it by position; quotes are
                ' kept as ordinary characters. Example: with tabs, "A<tab>S<tab>D<tab>5.2" stores
                ' ID A, sire S, dam D and Record(j, 4) = "5.2".
                For kl = 1 To Len(PedGlob.HoldStr)
                    b = Mid(PedGlob.HoldStr, kl, 1)
                    If b = delimiter Then
                        If i = 1 Then
                            PedGlob.ID(j) = Trim(bb)
                        End If
                        If i = 2 Then
                            PedGlob.sire(j) = Trim(bb)
                        End If
                        If i = 3 Then
                            PedGlob.dam(j) = Trim(bb)
                        End If
                        If i > 3 Then
                            PedGlob.Record(j, i) = Trim(bb)
                            If istext = 1 Then PedGlob.DataType(i) = "A"
                            If Trim(bb) = "." Then PedGlob.Record(j, i) = PedGlob.Missing
                        End If

                        bbb = bbb & bb & " | "
                        i = i + 1
                        If i > PedGlob.NumFields And i > oldNumFields Then
                            oldNumFields = i
                            ReDim PedGlob.Record(PedGlob.nobs, oldNumFields)
                            ReDim Preserve PedGlob.DataType(oldNumFields)
                        End If
                        bb = ""
                        istext = 0
                        periodCount = 0 : plusOrMinusCount = 0
                    Else
                        ' Now check to see if running field contains a number.
                        If b < "0" Or b > "9" Then
                            'need to also check for alphabetic or special characters
                            If b <> "+" And b <> "-" And b <> "." And b <> " " Then istext = 1
                            If b = "." Then
                                periodCount = periodCount + 1
                            End If
                            If b = "+" Or b = "-" Then
                                plusOrMinusCount = plusOrMinusCount + 1
                            End If
                            If periodCount > 1 Or plusOrMinusCount > 1 Then istext = 1
                        End If
                        bb = bb + b
                    End If
                Next kl
                '------------ STORY THE ID, SIRE, DAM OF A RECORD IN THE PEDIGREE ARRAY ----------------------
                If i = 1 Then
                    ' The field after the last delimiter is stored here, and i ends equal to the
                    ' number of fields on the line.
                    PedGlob.ID(j) = Trim(bb)
                End If
                If i = 2 Then
                    PedGlob.sire(j) = Trim(bb)
                End If
                If i = 3 Then
                    PedGlob.dam(j) = Trim(bb)
                End If
                If i > 3 Then
                    PedGlob.Record(j, i) = Trim(bb)
                    If istext = 1 Then PedGlob.DataType(i) = "A"
                    If Trim(bb) = "." Then PedGlob.Record(j, i) = PedGlob.Missing
                End If

                bbb = bbb & bb & " | "
            End If
            ' -------------- FINISHED WITH THE IMPORTING THE DATA FROM ONLY ONE LINE. -----------
            If mode2 = 1 Then ' text " symbol at start is not terminated by second " symbol before EOL
                ' mode2 only changes in the space-delimited parser, so this check applies only to
                ' space-delimited files.
                ReadError = 1
                Beep()
                errCode = 1 : Me.ActivityBox.Items.Add("") : Me.ActivityBox.Items.Add(bbb)
                Me.ActivityBox.Items.Add("Missing a closing quote at data line " & Str(j))
                ' nr keeps the last button pressed; once it is No (7) no more boxes appear, but
                ' every error is still appended to data_err.txt.
                If nr <> 7 Then
                    nr = MsgBox(errorMessage, MsgBoxStyle.YesNoCancel, "Data error")
                End If
                ' Append mode keeps errors from earlier runs in data_err.txt; file number 2 is
                ' used because number 1 is still open on the data file.
                FileOpen(2, "data_err.txt", OpenMode.Append, OpenAccess.Write)
                PrintLine(2, "Missing a closing quote at data line " & Str(j) & ":  " & bbb)
                FileClose(2)
                If nr = 2 Then
                    Exit Do
                End If
            End If
            ' i is the number of fields found on the line; more or fewer than the header count
            ' both set ReadError.
            If PedGlob.NumFields <> i Then
                ReadError = 1
                Beep()
                errCode = 1
                Me.ActivityBox.Items.Add("")
                Me.ActivityBox.Items.Add(bbb)
                Me.ActivityBox.Items.Add("Wrong number of fields at data line " & Str(j) & ":  " & Str(i) & " fields instead of " & Str(PedGlob.NumFields))
                If nr <> 7 Then
                    nr = MsgBox(errorMessage, MsgBoxStyle.YesNoCancel, "Data error")
                End If
                FileOpen(2, "data_err.txt", OpenMode.Append, OpenAccess.Write)
                PrintLine(2, "Wrong number of fields at data line " & Str(j) & ":  " & Str(i) & " fields instead of " & Str(PedGlob.NumFields))
                FileClose(2)
                If nr = 2 Then
                    Exit Do
                End If
            End If
            ' Lets the form repaint and respond while long files are read.
            System.Windows.Forms.Application.DoEvents()
            ' These are string comparisons, so "01" and "1" count as different IDs here and in
            ' every later match.
            If PedGlob.ID(j) = PedGlob.sire(j) Then
                ReadError = 1
                Me.ActivityBox.Items.Add("ERROR:         Individual " & PedGlob.ID(j) & " is the sire of itself.")
            End If
            If PedGlob.ID(j) = PedGlob.dam(j) Then
                ReadError = 1
                Me.ActivityBox.Items.Add("ERROR:         Individual " & PedGlob.ID(j) & " is the dam of itself.")
            End If
        Loop Until EOF(1) = True
        FileClose(1)
        If ReadError = 1 Then
            Me.ActivityBox.Items.Add("")
        End If
        ' j counts the non-blank data lines actually read, which is fewer than nobs when the user
        ' cancelled.
        Me.ActivityBox.Items.Add(Str(j) & "  lines parsed")
        PedGlob.HoldStr = ""
        ' Builds the data-type row shown in the log, one letter per field, before the first three
        ' fields are forced to text.
        For k = 1 To PedGlob.NumFields
            PedGlob.HoldStr = PedGlob.HoldStr & "  " & PedGlob.DataType(k)
        Next k
        Me.ActivityBox.Items.Add(HoldStr)
        Me.ActivityBox.Items.Add("Data types as read:   " & PedGlob.HoldStr)
        ' New -- we are not checking data type if the ID, sire, dam fields are numeric -- they are assumed ASCII.
        PedGlob.DataType(1) = "A" ' ID field
        PedGlob.DataType(2) = "A" ' sire field
        PedGlob.DataType(3) = "A" ' dam field
        If ReadError = 1 Then
            Me.ActivityBox.Items.Add("")
            Me.ActivityBox.Items.Add("*******   NB: File reading aborted due to errors noted above!   ******** ")
            Me.ActivityBox.Items.Add("*******  Please fix these errors in your file, then try again.  ******** ")
        End If
        ' Restores the cursor that ReadHeader set to waiting.
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Gives every individual numeric parent indices seqsire and seqdam into the ID array, where 0
    ''' means unknown. Names are matched through sorted copies of the sire, dam and ID lists;
    ''' parents lacking a row get new rows at the top, and ReOrder runs when a parent index is not
    ''' below its child's row. If ReOrder reports an error, the method returns before filling Record
    ''' columns 1 to 3. The mode argument hides the class field of the same name.
    ''' </summary>
    Public Sub PVseq(ByVal mode As Integer, ByRef PedError As Integer)
        'mode is 0 when not creating dummy parents.
        'mode is 1 when creating dummy parents.
        Dim i, j, k, s, ndummy As Integer
        Dim iparent, ipos, icheck, ilast As Integer
        Dim Hold, Sort() As String
        Dim IDSortKey() As Integer
        Dim ssort(), ssortd(), newssort(), newssortd() As String
        Dim usort(), usortd() As Integer
        ReDim Sort(PedGlob.nobs)
        ReDim IDSortKey(PedGlob.nobs)
        ReDim PedGlob.seqsire(PedGlob.nobs)
        ReDim PedGlob.seqdam(PedGlob.nobs)
        reportNobs = 0
        ' Both report files are created only when a problem is found, so old copies are removed
        ' first and a leftover file cannot suggest errors that are no longer there.
        If My.Computer.FileSystem.FileExists("ID_err.txt") Then
            My.Computer.FileSystem.DeleteFile("ID_err.txt")
        End If
        If My.Computer.FileSystem.FileExists("Bisex.txt") Then
            My.Computer.FileSystem.DeleteFile("Bisex.txt")
        End If
        For i = 1 To PedGlob.nobs
            ' Empty, "0", "#", "*" and "." all mean an unknown parent and become "0", the single
            ' unknown code that every later comparison uses.
            If PedGlob.dam(i) = "" Or PedGlob.dam(i) = "0" Or PedGlob.dam(i) = "#" Or PedGlob.dam(i) = "*" _
            Or PedGlob.dam(i) = "." Then
                PedGlob.dam(i) = "0" : PedGlob.seqdam(i) = 0
            End If
            If PedGlob.sire(i) = "" Or PedGlob.sire(i) = "0" Or PedGlob.sire(i) = "#" Or PedGlob.sire(i) = "*" _
            Or PedGlob.sire(i) = "." Then
                PedGlob.sire(i) = "0" : PedGlob.seqsire(i) = 0
            End If
        Next i
        ' With mode 1, each row that has exactly one known parent gets a made-up name for the
        ' other, numbered per such row. Example: the second such row, with sire "S7" and an
        ' unknown dam, gets dam "dum2"; each name is used once, so each dummy later becomes its
        ' own new individual.
        If mode = 1 Then
            ndummy = 0
            For i = 1 To PedGlob.nobs
                If (PedGlob.sire(i) = "0" And PedGlob.dam(i) <> "0") Or (PedGlob.sire(i) <> "0" And PedGlob.dam(i) = "0") Then
                    ndummy = ndummy + 1
                    If PedGlob.sire(i) = "0" Then PedGlob.sire(i) = "dum" & Trim(Str(ndummy))
                    If PedGlob.dam(i) = "0" Then PedGlob.dam(i) = "dum" & Trim(Str(ndummy))
                End If
            Next i
        End If
        If PedGlob.nobs > reportNobs Then Me.ActivityBox.Items.Add("Sorting Sires ... ")
        System.Windows.Forms.Application.DoEvents()
        For i = 1 To PedGlob.nobs
            Sort(i) = PedGlob.sire(i)
        Next i
        ' Shell sort, replace bubble sort:
        PedGlob.Noffset = Int(PedGlob.nobs / 2)
        While PedGlob.Noffset > 0
            PedGlob.Limit = PedGlob.nobs - PedGlob.Noffset
            PedGlob.LastSwap = 1
            While PedGlob.LastSwap <> 0
                PedGlob.LastSwap = 0
                For i = 1 To PedGlob.Limit
                    If Sort(i) > Sort(i + PedGlob.Noffset) Then
                        Hold = Sort(i)
                        Sort(i) = Sort(i + PedGlob.Noffset)
                        Sort(i + PedGlob.Noffset) = Hold
                        PedGlob.LastSwap = i
                    End If
                Next i
                PedGlob.Limit = PedGlob.LastSwap - PedGlob.Noffset
            End While
            PedGlob.Noffset = Int(PedGlob.Noffset / 2)
        End While
        ' Equal names are now adjacent, so counting changes of value counts distinct sires,
        ' leaving out "0". Example: 0, 0, A, A, B gives nsires 2.
        PedGlob.nsires = 0
        If Sort(1) <> "0" Then PedGlob.nsires = 1
        For i = 2 To PedGlob.nobs
            If Sort(i) <> Sort(i - 1) And Sort(i) <> "0" Then PedGlob.nsires = PedGlob.nsires + 1
        Next i
        ' Two passes over Sort: one counts to size ssort, one fills it with the distinct sire
        ' names in sorted order; usort(k) will hold the row index given to ssort(k).
        ReDim ssort(PedGlob.nsires)
        ReDim usort(PedGlob.nsires)
        ' Insert into the sort array only the non-repeated values
        PedGlob.nsires = 0
        If Sort(1) <> "0" Then PedGlob.nsires = 1 : ssort(1) = Sort(1)
        For i = 2 To PedGlob.nobs
            If Sort(i) <> Sort(i - 1) And Sort(i) <> "0" Then
                PedGlob.nsires = PedGlob.nsires + 1 : ssort(PedGlob.nsires) = Sort(i)
            End If
        Next i
        ' Sort dams, 
        ' Modified to use shell sort, instead of bubble sort.  This was for speed.
        If PedGlob.nobs > reportNobs Then Me.ActivityBox.Items.Add("Sorting Dams ... ")
        System.Windows.Forms.Application.DoEvents()
        For i = 1 To PedGlob.nobs
            Sort(i) = PedGlob.dam(i)
        Next i
        PedGlob.Noffset = Int(PedGlob.nobs / 2)
        While PedGlob.Noffset > 0
            PedGlob.Limit = PedGlob.nobs - PedGlob.Noffset
            PedGlob.LastSwap = 1
            While PedGlob.LastSwap <> 0
                PedGlob.LastSwap = 0
                For i = 1 To PedGlob.Limit
                    If Sort(i) > Sort(i + PedGlob.Noffset) Then
                        Hold = Sort(i)
                        Sort(i) = Sort(i + PedGlob.Noffset)
                        Sort(i + PedGlob.Noffset) = Hold
                        PedGlob.LastSwap = i
                    End If
                Next i
                PedGlob.Limit = PedGlob.LastSwap - PedGlob.Noffset
            End While
            PedGlob.Noffset = Int(PedGlob.Noffset / 2)
        End While

        ' Same counting for dams, into ssortd, whose row indices will go into usortd.
        PedGlob.ndams = 0
        If Sort(1) <> "0" Then PedGlob.ndams = 1
        For i = 2 To PedGlob.nobs
            If Sort(i) <> Sort(i - 1) And Sort(i) <> "0" Then PedGlob.ndams = PedGlob.ndams + 1
        Next i
        ReDim ssortd(PedGlob.ndams)
        ReDim usortd(PedGlob.ndams)
        ' Insert into the sort array only the non-repeated values
        PedGlob.ndams = 0
        If Sort(1) <> "0" Then PedGlob.ndams = 1 : ssortd(1) = Sort(1)
        For i = 2 To PedGlob.nobs
            If Sort(i) <> Sort(i - 1) And Sort(i) <> "0" Then
                PedGlob.ndams = PedGlob.ndams + 1 : ssortd(PedGlob.ndams) = Sort(i)
            End If
        Next i
        ' Sort ID
        If PedGlob.nobs > reportNobs Then Me.ActivityBox.Items.Add("Sorting IDs ... ")
        System.Windows.Forms.Application.DoEvents()
        For i = 1 To PedGlob.nobs
            ' IDSortKey moves with each ID during the sort, so IDSortKey(p) gives the original row
            ' of the p-th smallest ID.
            Sort(i) = PedGlob.ID(i) : IDSortKey(i) = i
        Next i

        PedGlob.Noffset = Int(PedGlob.nobs / 2)
        While PedGlob.Noffset > 0

            PedGlob.Limit = PedGlob.nobs - PedGlob.Noffset
            PedGlob.LastSwap = 1
            While PedGlob.LastSwap <> 0
                PedGlob.LastSwap = 0
                For i = 1 To PedGlob.Limit
                    If Sort(i) > Sort(i + PedGlob.Noffset) Then
                        Hold = Sort(i) : Sort(i) = Sort(i + PedGlob.Noffset) : Sort(i + PedGlob.Noffset) = Hold
                        ' ndummy is only a swap holder here.
                        ndummy = IDSortKey(i)
                        IDSortKey(i) = IDSortKey(i + PedGlob.Noffset)
                        IDSortKey(i + PedGlob.Noffset) = ndummy
                        PedGlob.LastSwap = i
                    End If
                Next i
                PedGlob.Limit = PedGlob.LastSwap - PedGlob.Noffset
            End While
            PedGlob.Noffset = Int(PedGlob.Noffset / 2)
        End While
        ' -------------------Test for duplicate IDs
        If PedGlob.nobs > reportNobs Then Me.ActivityBox.Items.Add("Check for duplicate IDs ... ")
        System.Windows.Forms.Application.DoEvents()
        ' Duplicates now sit side by side. ilast stays -1 until the first one opens ID_err.txt,
        ' then counts equal neighbours, so three copies of one ID count as 2.
        ilast = -1 'flag setting that no duplicates have been found.
        For i = 2 To PedGlob.nobs
            If Sort(i) = Sort(i - 1) Then
                If ilast = -1 Then
                    FileOpen(1, "ID_err.txt", OpenMode.Output)
                    PrintLine(1, "Duplicated ID's in " & PedGlob.OpenedFile & " ...")
                    ilast = 0
                End If
                PrintLine(1, Sort(i))
                ilast = ilast + 1
            End If
        Next i
        If ilast > -1 Then
            FileClose(1) : Me.ActivityBox.Items.Add(Str(ilast) & " case(s) of duplicate ID. See ID_ERR.TXT        <------------ WARNING !!!")
        End If
        System.Windows.Forms.Application.DoEvents()
        ' Create sequence for sires
        ' Insert sires which are not listed in the ID list sequentially into list
        PedGlob.newsires = 0
        ' Each distinct sire name is looked up among the sorted IDs. The search starts in the
        ' middle and jumps by halving offsets while the offset is above 1, then steps up while the
        ' name is larger and down while it is smaller. Example with nobs 100: start at 50, move by
        ' 25, 12, 6 and 3, then step one at a time.
        For iparent = 1 To PedGlob.nsires
            ipos = Int(PedGlob.nobs / 2)
            PedGlob.Noffset = Int(ipos / 2)
            While PedGlob.Noffset > 1
                If ssort(iparent) < Sort(ipos) Then
                    ipos = ipos - PedGlob.Noffset
                    PedGlob.Noffset = Int(PedGlob.Noffset / 2)
                Else
                    ipos = ipos + PedGlob.Noffset
                    PedGlob.Noffset = Int(PedGlob.Noffset / 2)
                End If
            End While
            icheck = 0
            If ssort(iparent) = Sort(ipos) Then icheck = 1
            ' The labels and GoTo statements form two while loops; the GoTo before each label
            ' skips the step on the first test.
            GoTo found1
111:        ipos = ipos + 1
found1:
            If ipos < PedGlob.nobs And icheck = 0 And ssort(iparent) > Sort(ipos) Then GoTo 111
            If ssort(iparent) = Sort(ipos) Then icheck = 1
            GoTo found2
112:        ipos = ipos - 1
found2:
            If ipos > 1 And icheck = 0 And ssort(iparent) < Sort(ipos) Then GoTo 112
            If ssort(iparent) = Sort(ipos) Then icheck = 1
            ' A sire with his own row gets that original row index; one without gets the next
            ' index after the last row. Example: with nobs 10 and two unlisted sires, they get 11
            ' and 12.
            If icheck = 1 Then
                usort(iparent) = IDSortKey(ipos)
            Else
                PedGlob.newsires = PedGlob.newsires + 1
                usort(iparent) = PedGlob.nobs + PedGlob.newsires
            End If
        Next iparent
        ReDim newssort(PedGlob.newsires)
        icheck = 0
        ' newssort(k) is the name of the kth unlisted sire and becomes the ID of new row k.
        For iparent = 1 To PedGlob.nsires
            If usort(iparent) > PedGlob.nobs Then
                icheck = icheck + 1
                newssort(usort(iparent) - PedGlob.nobs) = ssort(iparent)
            End If
        Next iparent
        ' The number of indices above nobs must equal newsires; if not, a message is shown and the
        ' method carries on.
        If icheck <> PedGlob.newsires Then
            MsgBox("newsires error")
        End If
        ' This is the code which actually creates the new sires

        For iparent = 1 To PedGlob.nobs
            ' Each row's sire name is found in ssort with the same search, and his index is taken
            ' from usort at that position.
            If PedGlob.sire(iparent) = "0" Then
                PedGlob.seqsire(iparent) = 0
            Else
                ipos = Int(PedGlob.nsires / 2)
                PedGlob.Noffset = Int(ipos / 2)
                While PedGlob.Noffset > 1
                    If PedGlob.sire(iparent) < ssort(ipos) Then
                        ipos = ipos - PedGlob.Noffset
                        PedGlob.Noffset = Int(PedGlob.Noffset / 2)
                    Else
                        ipos = ipos + PedGlob.Noffset
                        PedGlob.Noffset = Int(PedGlob.Noffset / 2)
                    End If
                End While
                icheck = 0
                If PedGlob.sire(iparent) = ssort(ipos) Then icheck = 1
                GoTo found3
211:            ipos = ipos + 1
found3:
                If ipos < PedGlob.nsires And icheck = 0 And PedGlob.sire(iparent) > ssort(ipos) Then GoTo 211
                If PedGlob.sire(iparent) = ssort(ipos) Then icheck = 1
                GoTo found4
212:            ipos = ipos - 1
found4:
                If ipos > 1 And icheck = 0 And PedGlob.sire(iparent) < ssort(ipos) Then GoTo 212
                If PedGlob.sire(iparent) = ssort(ipos) Then icheck = 1
                If icheck = 1 Then
                    PedGlob.seqsire(iparent) = usort(ipos)
                Else
                    ' This would occur only when mode = 0, i.e., we do not add dummy parents.
                    MsgBox(" Error: Sire missing: " & Str(PedGlob.sire(iparent)))
                    Stop
                End If
            End If
        Next iparent
        If PedGlob.nobs > reportNobs Then Me.ActivityBox.Items.Add("Sires:  " & Str(PedGlob.newsires) & " unlisted, " & Str(PedGlob.nsires) & " in total")
        System.Windows.Forms.Application.DoEvents()
        'Create sequence numbers for dams.
        'Different from sires, we also create the sequence numbers for dams, whether or 
        'not they are already in the pedigree.
        'This is the code for dams, as done above for sires.
        PedGlob.newdams = 0
        ' Each dam name is searched twice: among the sorted IDs, where icheck keeps the matching
        ' position rather than 1, and among the distinct sire names, where k = 1 marks a name used
        ' as both sire and dam.
        PedGlob.nBiSexuals = 0
        For iparent = 1 To PedGlob.ndams
            ipos = Int(PedGlob.nobs / 2)
            PedGlob.Noffset = Int(ipos / 2)
            While PedGlob.Noffset > 1
                If ssortd(iparent) < Sort(ipos) Then
                    ipos = ipos - PedGlob.Noffset
                    PedGlob.Noffset = Int(PedGlob.Noffset / 2)
                Else
                    ipos = ipos + PedGlob.Noffset
                    PedGlob.Noffset = Int(PedGlob.Noffset / 2)
                End If
            End While
            icheck = 0
            If ssortd(iparent) = Sort(ipos) Then icheck = ipos
            GoTo found11
311:        ipos = ipos + 1
found11:
            If ipos < PedGlob.nobs And icheck = 0 And ssortd(iparent) > Sort(ipos) Then GoTo 311
            If ssortd(iparent) = Sort(ipos) Then icheck = ipos
            GoTo found12
312:        ipos = ipos - 1
found12:
            If ipos > 1 And icheck = 0 And ssortd(iparent) < Sort(ipos) Then GoTo 312
            If ssortd(iparent) = Sort(ipos) Then icheck = ipos
            ' At the present point, icheck will be non-zero if the dam is listed as an individual.
            ' Now we check to see whether the individual is bisexual.
            ipos = Int(PedGlob.nsires / 2)
            PedGlob.Noffset = Int(ipos / 2)
            While PedGlob.Noffset > 1
                If ssortd(iparent) < ssort(ipos) Then
                    ipos = ipos - PedGlob.Noffset
                    PedGlob.Noffset = Int(PedGlob.Noffset / 2)
                Else
                    ipos = ipos + PedGlob.Noffset
                    PedGlob.Noffset = Int(PedGlob.Noffset / 2)
                End If
            End While
            k = 0 'sex flag = 0 means not bisexual
            If ssortd(iparent) = ssort(ipos) Then k = 1
            GoTo found13
313:        ipos = ipos + 1
found13:
            If ipos < PedGlob.nsires And k = 0 And ssortd(iparent) > ssort(ipos) Then GoTo 313
            If ssortd(iparent) = ssort(ipos) Then k = 1
            GoTo found14
314:        ipos = ipos - 1
found14:
            If ipos > 1 And k = 0 And ssortd(iparent) < ssort(ipos) Then GoTo 314
            If ssortd(iparent) = ssort(ipos) Then k = 1
            If k = 1 Then ' at least one individual has been found with the sex listed as both male and female.
                PedGlob.nBiSexuals = PedGlob.nBiSexuals + 1
                If PedGlob.nBiSexuals = 1 Then
                    FileOpen(1, "Bisex.txt", OpenMode.Output)
                    PrintLine(1, "Bisexual individuals in " & PedGlob.OpenedFile & "...")
                End If
                PrintLine(1, ssortd(iparent)) 'Note in the output file 'Bisex.txt' any bisexual individuals.
            End If
            ' A name that is both sire and dam takes the sire's index, so an unlisted one gets a
            ' single new row from the sire list, not a second one. Otherwise a listed dam gets her
            ' original row through IDSortKey, and an unlisted dam gets the next free index.
            ' Example: nobs 10 and newsires 2 give the first unlisted dam 13.
            If k = 1 Then
                usortd(iparent) = usort(ipos)
            ElseIf icheck >= 1 Then
                usortd(iparent) = IDSortKey(icheck)
            Else 'else k = 0 and icheck = 0 implies a new dam is found.
                PedGlob.newdams = PedGlob.newdams + 1
                usortd(iparent) = PedGlob.nobs + PedGlob.newsires + PedGlob.newdams
            End If
        Next iparent
        ' Bisex.txt, opened as file 1 on the first such name, is closed only here.
        If PedGlob.nBiSexuals > 0 Then Me.ActivityBox.Items.Add("     " & Str(PedGlob.nBiSexuals) & " bisexual parent(s) found. See file Bisex.txt.  <------------ WARNING !!!") : FileClose(1)
        ReDim newssortd(PedGlob.newdams)
        icheck = 0
        ' Maps each new dam index back to her name, as newssort does for sires.
        For iparent = 1 To PedGlob.ndams
            If usortd(iparent) > PedGlob.nobs + PedGlob.newsires Then
                icheck = icheck + 1
                newssortd(usortd(iparent) - PedGlob.nobs - PedGlob.newsires) = ssortd(iparent)
            End If
        Next iparent
        If icheck <> PedGlob.newdams Then
            MsgBox("newdams error")
        End If
        'Now we create unique sequence numbers for the dams.
        For iparent = 1 To PedGlob.nobs
            If PedGlob.dam(iparent) = "0" Then
                PedGlob.seqdam(iparent) = 0
            Else
                ipos = Int(PedGlob.ndams / 2)
                PedGlob.Noffset = Int(ipos / 2)
                While PedGlob.Noffset > 1
                    If PedGlob.dam(iparent) < ssortd(ipos) Then
                        ipos = ipos - PedGlob.Noffset
                        PedGlob.Noffset = Int(PedGlob.Noffset / 2)
                    Else
                        ipos = ipos + PedGlob.Noffset
                        PedGlob.Noffset = Int(PedGlob.Noffset / 2)
                    End If
                End While
                'The above segment determines a reasonable first point for the search.
                icheck = 0
                If PedGlob.dam(iparent) = ssortd(ipos) Then icheck = 1
                GoTo found5
do1:            ipos = ipos + 1
found5:
                If ipos < PedGlob.ndams And icheck = 0 And PedGlob.dam(iparent) > ssortd(ipos) Then GoTo do1
                If PedGlob.dam(iparent) = ssortd(ipos) Then icheck = 1
                GoTo found6
do2:            ipos = ipos - 1
found6:
                If ipos > 1 And icheck = 0 And PedGlob.dam(iparent) < ssortd(ipos) Then GoTo do2
                If PedGlob.dam(iparent) = ssortd(ipos) Then icheck = 1
                If icheck = 1 Then
                    ' The row's seqdam is the index that usortd holds for her name, found with the
                    ' same search as for sires.
                    PedGlob.seqdam(iparent) = usortd(ipos)
                Else
                    MsgBox(" Error: dam missing: " & Str(PedGlob.dam(iparent)))
                    Stop
                End If
            End If
        Next iparent
        ' Array sizes are set so we can deal with missing values when creating new individuals.
        If PedGlob.nobs > reportNobs Then Me.ActivityBox.Items.Add("Dams:  " & Str(PedGlob.newdams) & " unlisted, " & Str(PedGlob.ndams) & " in total")
        ' s is the number of new rows. Existing rows move down by s so that the new parents fill
        ' rows 1 to s, before any offspring that refer to them.
        s = PedGlob.newsires + PedGlob.newdams
        If s > 0 Then
            ' Record is re-created empty further down, so its contents are first copied to
            ' Record2, which ReadPed sized to the old nobs.
            For i = 1 To PedGlob.nobs ' step 1
                For j = 1 To PedGlob.NumFields
                    Record2(i, j) = PedGlob.Record(i, j)
                Next j
            Next i
            ' ReDim Preserve keeps the existing entries and extends each array; the new upper
            ' entries are filled by the shift below.
            PedGlob.nobs = PedGlob.nobs + s
            ReDim Preserve PedGlob.ID(PedGlob.nobs)
            ReDim Preserve PedGlob.sire(PedGlob.nobs)
            ReDim Preserve PedGlob.dam(PedGlob.nobs)
            ReDim Preserve PedGlob.seqsire(PedGlob.nobs)
            ReDim Preserve PedGlob.seqdam(PedGlob.nobs)
            ReDim PedGlob.Record(PedGlob.nobs, PedGlob.NumFields)
            ' Moving from the bottom up with a fixed shift of s reads every source row before it
            ' is overwritten. Only fields 4 onward are copied; columns 1 to 3 are filled from ID
            ' at the end of this method.
            For i = PedGlob.nobs To 1 + s Step -1
                PedGlob.ID(i) = PedGlob.ID(i - s)
                PedGlob.sire(i) = PedGlob.sire(i - s)
                PedGlob.dam(i) = PedGlob.dam(i - s)
                PedGlob.seqsire(i) = PedGlob.seqsire(i - s)
                PedGlob.seqdam(i) = PedGlob.seqdam(i - s)
                For j = 4 To PedGlob.NumFields ' step 1
                    PedGlob.Record(i, j) = Record2(i - s, j)
                Next j
            Next i
        End If
        ReDim Record2(0, 0)
        Me.ActivityBox.Items.Add("Total number of individuals = " & Str(PedGlob.nobs))
        ' --------- D. SET UP NEW INDIVIDUALS' ----------
        ' --------- P.A. ESTABLISH ID NAMES, SEQ #'s, and DATA FOR DUMMIES ----------
        Me.ActivityBox.Items.Add("Constructing new listing ...")
        System.Windows.Forms.Application.DoEvents()
        ' NOW UPDATE SIRE/DAM SEQ#'s TO TAKE ACCOUNT FOR PREPENDED LINES.'
        For i = 1 + s To PedGlob.nobs
            If PedGlob.sire(i) = "0" Then
                PedGlob.seqsire(i) = 0
            Else
                PedGlob.seqsire(i) = s + PedGlob.seqsire(i)
                If PedGlob.seqsire(i) > PedGlob.nobs Then
                    ' sire was missing, this corrects his seq# to point to the appropriate dummy.
                    PedGlob.seqsire(i) = PedGlob.seqsire(i) - PedGlob.nobs
                End If
            End If
            If PedGlob.dam(i) = "0" Then
                PedGlob.seqdam(i) = 0
            Else
                PedGlob.seqdam(i) = s + PedGlob.seqdam(i)
                If PedGlob.seqdam(i) > PedGlob.nobs Then
                    ' dam was missing, this corrects her seq# to point to the appropriate dummy.
                    PedGlob.seqdam(i) = PedGlob.seqdam(i) - PedGlob.nobs
                End If
            End If
        Next i
        ' New sires fill rows 1 to newsires in sorted-name order and new dams the rows after; both
        ' have unknown parents and every field set to Missing.
        For i = 1 To PedGlob.newsires
            PedGlob.ID(i) = newssort(i) : PedGlob.seqsire(i) = 0 : PedGlob.seqdam(i) = 0
            For j = 1 To PedGlob.NumFields
                PedGlob.Record(i, j) = PedGlob.Missing
            Next j
        Next i
        For i = PedGlob.newsires + 1 To PedGlob.newsires + PedGlob.newdams
            PedGlob.ID(i) = newssortd(i - PedGlob.newsires) : PedGlob.seqsire(i) = 0 : PedGlob.seqdam(i) = 0
            For j = 1 To PedGlob.NumFields
                PedGlob.Record(i, j) = PedGlob.Missing
            Next j
        Next i
        ' --------- P.A. FINISHED ESTABLISH ID NAMES, SEQ #'s, and DATA FOR DUMMIES ----------
        ReDim newssort(0), newssortd(0), IDSortKey(0), Sort(0), PedGlob.sire(0), PedGlob.dam(0)
        icheck = 0
        ' Any parent whose index is not below its child's row calls for ReOrder. Example: row 4
        ' with seqsire 7 triggers it.
        For i = 1 To PedGlob.nobs
            If i <= PedGlob.seqsire(i) Or i <= PedGlob.seqdam(i) Then icheck = 1
        Next i
        If icheck = 1 Then
            Me.ActivityBox.Items.Add("  Re-Ordering pedigree ... ")
            System.Windows.Forms.Application.DoEvents()
            Call ReOrder(PedError)
            ' PedError comes from ReOrder; Notepad is opened on Ped_err.txt from the working
            ' directory, and the method stops before Record columns 1 to 3 are filled.
            If PedError > 0 Then
                Me.ActivityBox.Items.Add("")
                Me.ActivityBox.Items.Add("*** NB: File reading aborted due to pedigree errors! ***")
                Me.ActivityBox.Items.Add("***             See file Ped_err.txt                 ***")
                Me.ActivityBox.Items.Add("***     Please fix these errors then try again.      ***")
                Dim notepadProcess As New System.Diagnostics.Process
                notepadProcess.StartInfo.CreateNoWindow = False
                notepadProcess.StartInfo.UseShellExecute = False
                notepadProcess.StartInfo.FileName = "notepad.exe"
                notepadProcess.StartInfo.Arguments = ("Ped_err.txt")
                notepadProcess.Start()
                Exit Sub
            End If
        End If
        s = 0
        ' s is reused to count the trait fields, from field 4 on, that are still typed numeric.
        For i = 4 To PedGlob.NumFields
            If PedGlob.DataType(i) = "N" Then
                s = s + 1
            End If
        Next i
        ' Index 0 stands for an unknown parent. ID(0) names it "0" for the lookups below and later
        ' ones through seqsire and seqdam.
        PedGlob.ID(0) = "0"
        ' Record columns 1 to 3 now hold each row's final ID, sire name and dam name, looked up
        ' through the indices; an unknown parent shows as "0".
        For i = 1 To PedGlob.nobs
            PedGlob.Record(i, 1) = PedGlob.ID(i)
            PedGlob.Record(i, 2) = PedGlob.ID(PedGlob.seqsire(i))
            PedGlob.Record(i, 3) = PedGlob.ID(PedGlob.seqdam(i))
        Next i
        System.Windows.Forms.Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Reports the largest full-sib family and the largest number of distinct mates of any sire and
    ''' of any dam, using the seqsire and seqdam left by PVseq. Each row gets a numeric key
    ''' combining its parents' indices; sorting the keys makes rows with the same parents, or the
    ''' same first parent, adjacent, so each count is the length of a run. PedGlob.Limit is reused
    ''' to hold the parent index being reported.
    ''' </summary>
    Public Sub GetMaxFS()
        Dim famkey() As Long
        ReDim famkey(PedGlob.nobs)
        Me.ActivityBox.Items.Add(" Finding maximum FS family size and maximum mates ... ")
        System.Windows.Forms.Application.DoEvents()
        Dim Sort, maxint, famnum As Long
        Dim i, j, k, l, m, n, maxmates, mates As Integer
        ' Key = 100000000 × sire index + dam index, held in a Long, so k = whole part of key /
        ' maxint and l = the remainder give the parents back while indices stay below 100000000.
        ' Example: sire 3 and dam 7 give 300000007.
        maxint = 100000000
        For i = 1 To PedGlob.nobs
            famkey(i) = maxint * PedGlob.seqsire(i) + PedGlob.seqdam(i)
        Next i
        ' Same Shell sort as in PVseq, on the Long keys; Sort here is only the swap holder.
        PedGlob.Noffset = Int(PedGlob.nobs / 2)
        While PedGlob.Noffset > 0
            PedGlob.Limit = PedGlob.nobs - PedGlob.Noffset
            PedGlob.LastSwap = 1
            While PedGlob.LastSwap <> 0
                PedGlob.LastSwap = 0
                For i = 1 To PedGlob.Limit
                    If famkey(i) > famkey(i + PedGlob.Noffset) Then
                        Sort = famkey(i) : famkey(i) = famkey(i + PedGlob.Noffset) : famkey(i + PedGlob.Noffset) = Sort
                        PedGlob.LastSwap = i
                    End If
                Next i
                PedGlob.Limit = PedGlob.LastSwap - PedGlob.Noffset
            End While
            PedGlob.Noffset = Int(PedGlob.Noffset / 2)
        End While
        maxmates = 0
        mates = 1
        ' mates is the length of the current run of equal keys, starting at 1 for row 1. A run
        ' grows only when both parents are known, so rows with an unknown parent never form a
        ' family larger than 1.
        For i = 2 To PedGlob.nobs
            k = Int(famkey(i) / maxint)
            l = famkey(i) - maxint * k
            If famkey(i) = famkey(i - 1) And k <> 0 And l <> 0 Then
                mates = mates + 1
            Else
                ' The run that just ended is compared when the key changes; the final run is
                ' checked after the loop.
                If mates > maxmates Then
                    maxmates = mates
                    famnum = famkey(i - 1)
                End If
                mates = 1
            End If
        Next i
        If mates > maxmates Then
            maxmates = mates
            famnum = famkey(PedGlob.nobs)
        End If
        ' famnum is split back into sire and dam indices, which are named through ID for the
        ' report; when no family exceeds 1, only the size is shown.
        k = Int(famnum / maxint)
        l = famnum - maxint * k
        If maxmates > 1 Then
            Me.ActivityBox.Items.Add("  Maximum FS family size    = " & Str(maxmates) & ", for family: " & PedGlob.ID(k) & "  " & PedGlob.ID(l))
        Else
            Me.ActivityBox.Items.Add("  Maximum FS family size    = " & Str(maxmates))
        End If
        'First find maximum number of female mates of males.
        maxmates = 0 : mates = 1 : m = 0 : n = 0
        For i = 2 To PedGlob.nobs
            k = Int(famkey(i) / maxint)
            If k <> 0 Then ' k corresponds to male sibship
                l = famkey(i) - maxint * k ' l corresponds to female sibship
                If (k = m) Then
                    If l <> n Then mates = mates + 1
                Else
                    If mates > maxmates Then maxmates = mates : PedGlob.Limit = m
                    mates = 1
                End If
                ' The last row is never followed by a change of sire, so its run is compared here.
                If (i = PedGlob.nobs And mates > maxmates) Then
                    maxmates = mates : PedGlob.Limit = m
                End If
                m = k : n = l
            End If
        Next i
        If PedGlob.Limit > 0 Then
            Me.ActivityBox.Items.Add("  Max female mates of males = " & Str(maxmates) & ", for male ID, seqID:  " & PedGlob.ID(PedGlob.Limit) & " " & Str(PedGlob.Limit))
        Else
            Me.ActivityBox.Items.Add("  Max female mates of males = " & Str(maxmates))
        End If
        ' Now do the same for the dam's maximum number of mates:
        For i = 1 To PedGlob.nobs
            ' Keys are rebuilt with the dam first, so the same run counting gives each dam's
            ' number of distinct sires, kept in j.
            famkey(i) = maxint * PedGlob.seqdam(i) + PedGlob.seqsire(i)
        Next i
        PedGlob.Noffset = Int(PedGlob.nobs / 2)
        While PedGlob.Noffset > 0
            PedGlob.Limit = PedGlob.nobs - PedGlob.Noffset
            PedGlob.LastSwap = 1
            While PedGlob.LastSwap <> 0
                PedGlob.LastSwap = 0
                For i = 1 To PedGlob.Limit
                    If famkey(i) > famkey(i + PedGlob.Noffset) Then
                        Sort = famkey(i) : famkey(i) = famkey(i + PedGlob.Noffset) : famkey(i + PedGlob.Noffset) = Sort
                        PedGlob.LastSwap = i
                    End If
                Next i
                PedGlob.Limit = PedGlob.LastSwap - PedGlob.Noffset
            End While
            PedGlob.Noffset = Int(PedGlob.Noffset / 2)
        End While
        j = 0 : mates = 1 : m = 0 : n = 0
        ' Now find maximum number of male mates of females:
        For i = 2 To PedGlob.nobs
            k = Int(famkey(i) / maxint)
            If k <> 0 Then
                l = famkey(i) - maxint * k
                If k = m Then
                    If l <> n Then mates = mates + 1
                Else
                    If mates > j Then j = mates : PedGlob.Limit = m
                    mates = 1
                End If
                If (i = PedGlob.nobs And mates > j) Then
                    j = mates : PedGlob.Limit = m
                End If
                m = k : n = l
            End If
        Next i
        If PedGlob.Limit > 0 Then
            Me.ActivityBox.Items.Add("  Max male mates of females = " & Str(j) & ", for female ID, seqID ... " & PedGlob.ID(PedGlob.Limit) & Str(PedGlob.Limit))
        Else
            Me.ActivityBox.Items.Add("  Max male mates of females = " & Str(j))
        End If
        'Report result.
        m = bigger(maxmates, j)
        System.Windows.Forms.Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Reorders all rows so each parent comes before its offspring, a topological sort done in
    ''' repeated passes. Newcount(old row) holds the new position, 0 while unplaced, and Sort(new
    ''' position) holds the old row. Founders go first in their original order, and each later pass
    ''' places every row whose parents are both placed. Example: old rows C (parents 2 and 3), A and
    ''' B give the order A, B, C, and C's new seqsire and seqdam are 1 and 2.
    ''' </summary>
    Sub ReOrder(ByRef PedError As Integer)
        'Reorder the pedigree file so that each sire-dam
        'pair precedes their offspring.
        Dim Newcount(PedGlob.nobs), Sort(PedGlob.nobs) As Long
        Dim XID(PedGlob.nobs), XRec(PedGlob.nobs) As String
        Dim iseq(PedGlob.nobs), jseq(PedGlob.nobs) As Integer
        Dim i, k, n, nnew, nold, il, ilast As Integer
        Me.ActivityBox.Items.Add("Re-ordering pedigree ...")
        System.Windows.Forms.Application.DoEvents()
        PedError = 0
        ' Index 0 stands for an unknown parent, so its slots are set to give defined values to
        ' lookups through index 0.
        Sort(0) = 0
        PedGlob.seqsire(0) = 0
        PedGlob.seqdam(0) = 0
        ' The old IDs and parent indices are copied because the shared arrays are rewritten in the
        ' new order at the end.
        For i = 1 To PedGlob.nobs
            XID(i) = PedGlob.ID(i)
            iseq(i) = PedGlob.seqsire(i) : jseq(i) = PedGlob.seqdam(i)
        Next i
        nnew = 0
        For i = 1 To PedGlob.nobs
            If PedGlob.seqsire(i) = 0 And PedGlob.seqdam(i) = 0 Then
                nnew = nnew + 1
                Newcount(i) = nnew : Sort(nnew) = i
            End If
        Next i
        ' Setting Newcount(0) above zero makes an unknown parent count as already placed, so a row
        ' with one known parent waits only for that one.
        Newcount(0) = PedGlob.nobs + 1
        ilast = 0
        While nnew < PedGlob.nobs
            nold = nnew
            For i = 1 To PedGlob.nobs
                If Newcount(i) = 0 Then
                    k = PedGlob.seqsire(i) : n = PedGlob.seqdam(i)
                    ' k and n are old parent indices; a parent counts as placed once his Newcount
                    ' is positive.
                    If Newcount(k) > 0 And Newcount(n) > 0 Then
                        nnew = nnew + 1
                        Newcount(i) = nnew : Sort(nnew) = i
                    End If
                End If
            Next i
            ' ilast counts passes in a row that placed nobody. A pass without progress changes
            ' nothing, so no later pass can progress either; after 11 such passes the rows still
            ' unplaced depend on one another in a cycle, such as an individual recorded as its own
            ' ancestor.
            If nnew = nold Then
                ilast = ilast + 1
            Else
                ilast = 0
            End If
            If ilast > 10 Then
                ' Ped_err.txt is rewritten, not appended. It lists each unplaced row with its
                ' parents, first as readable blocks and then as plain name triples, and PedError 1
                ' makes PVseq stop.
                FileOpen(1, "Ped_err.txt", OpenMode.Output)
                PrintLine(1, "Pedigree errors found involving two or more of the following relationships ...")
                PrintLine(1, " ")
                PrintLine(1, "       Index numbers are followed by names.")
                PrintLine(1, "       Index number 0 means unknown, whence name is blank.")
                PrintLine(1, "       Index numbers are as in sequential dump file (FILE menu).")
                PrintLine(1, "       For GEDCOM files, index numbers are only the same as")
                PrintLine(1, "           the '0 @Ixxx@' GEDCOM numbers if the sequence is")
                PrintLine(1, "           unbroken in your GEDCOM file.")
                PrintLine(1, " ")
                For il = 1 To PedGlob.nobs
                    If Newcount(il) = 0 Then
                        PrintLine(1, "Individual:" & Str(il) & ":  " & PedGlob.ID(il))
                        PrintLine(1, "    Father:" & Str(PedGlob.seqsire(il)) & ":  " & PedGlob.ID(PedGlob.seqsire(il)))
                        PrintLine(1, "    Mother:" & Str(PedGlob.seqdam(il)) & ":  " & PedGlob.ID(PedGlob.seqdam(il)))
                        PrintLine(1, " ")
                    End If
                Next
                PrintLine(1, " ")
                PrintLine(1, " ")
                For il = 1 To PedGlob.nobs
                    If Newcount(il) = 0 Then
                        PrintLine(1, PedGlob.ID(il), PedGlob.ID(PedGlob.seqsire(il)), PedGlob.ID(PedGlob.seqdam(il)))
                    End If
                Next
                FileClose(1)
                System.Windows.Forms.Cursor.Current = Cursors.Default
                MsgBox("Logical error when re-ordering pedigree - details in file Ped_err.txt ...")
                PedError = 1
                Exit Sub
            End If
        End While
        Me.ActivityBox.Items.Add(" ")
        ' Resetting Newcount(0) to 0 lets unknown parents map back to index 0 in the lookups
        ' below.
        Newcount(0) = 0
        For i = 1 To PedGlob.nobs
            ' Sort(i) is the old row now placed at position i.
            PedGlob.ID(i) = XID(Sort(i))
        Next i
        For i = 1 To PedGlob.nobs
            ' A parent's new index is his Newcount value, reached through the child's old parent
            ' indices.
            PedGlob.seqsire(i) = Newcount(iseq(Sort(i)))
            PedGlob.seqdam(i) = Newcount(jseq(Sort(i)))
            ' Checks to ensure Newcount is working properly and maintained constant.
            If i <= Newcount(iseq(Sort(i))) Or i <= Newcount(jseq(Sort(i))) Then
                Beep() : Beep()
                Me.ActivityBox.Items.Add("out of order")
            End If
        Next i
        ' --------- NOW REORDERS THE RECORD DATA LIKE IT WAS DONE FOR THE PEDIGREE IDS ABOVE ----------
        For n = 4 To PedGlob.NumFields
            For i = 1 To PedGlob.nobs
                XRec(i) = PedGlob.Record(i, n)
            Next i
            For i = 1 To PedGlob.nobs
                PedGlob.Record(i, n) = XRec(Sort(i))
            Next i
        Next n
        ReDim Sort(0), Newcount(0), XID(0), iseq(0), jseq(0), XRec(0)
    End Sub

    ''' <summary>
    ''' The parameters are untyped, so they and the result are Object and are compared late-bound;
    ''' when the two are equal, a is returned.
    ''' </summary>
    Function bigger(ByVal a, ByVal b)  'Function returns larger of the two input numbers a,b
        If a >= b Then bigger = a Else bigger = b
    End Function

    Private Sub DataIn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub DataLineText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataLineText.TextChanged

    End Sub

    Private Sub OKbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKbutton.Click
        ' Hiding keeps the form instance and its ActivityBox log in place for the caller.
        Me.Hide()
    End Sub
End Class
End Namespace
