''' <summary>
''' Fills HTML text with values by replacing every occurrence of mergeCode followed by a field name,
''' then expands fixed backtick date and time tags. Values come either from the first row of a
''' DataTable or from a StringDictionary, and each source has three overloads: file to file (returns
''' Boolean), file to string, and string to string. The file overloads only read the template with
''' the given encoding and pass the text to the string overload for that source, which does the
''' conversion and replacement. The class keeps no state between calls. Errors are logged as
''' BMException and turned into a fallback result rather than thrown.
''' </summary>
Public Class HTMLMerger

    ''' <summary>
    ''' Told apart from the file-to-string DataTable overload by parameter order: here the DataTable
    ''' comes third and an output path is required.
    ''' </summary>
    Public Overloads Function MergeHTMLWithData(ByVal inputFilePath As String, _
                                                ByVal inputFileEncoding As String, _
                                                ByVal dataTblToMerge As DataTable, _
                                                ByVal dataTblToMergeEncoding As String, _
                                                ByVal mergeCode As String, _
                                                ByVal outFilePath As String, _
                                                Optional ByVal outEncoding As String = "UTF-8") As Boolean

        Dim rdrInputFile As IO.StreamReader = Nothing
        Dim fsOutFile As IO.FileStream = Nothing
        Dim wrtrOutFile As IO.StreamWriter = Nothing

        Dim strHTML As String = ""

        Try
            Dim encodeInFile As System.Text.Encoding = System.Text.Encoding.GetEncoding(inputFileEncoding)
            Dim encodeOutFile As System.Text.Encoding = System.Text.Encoding.GetEncoding(outEncoding)

            ' Read the input file
            rdrInputFile = New IO.StreamReader(inputFilePath, encodeInFile)
            ' ReadToEnd has already decoded the bytes, so the text passed on is a .NET string even
            ' though inputFileEncoding is also passed as its encoding.
            strHTML = rdrInputFile.ReadToEnd
            rdrInputFile.Close()

            ' Do the merging
            strHTML = MergeHTMLWithData(dataTblToMerge, dataTblToMergeEncoding, strHTML, inputFileEncoding, mergeCode, outEncoding)

            ' Now write out the file
            fsOutFile = New IO.FileStream(outFilePath, IO.FileMode.Create)
            ' FileMode.Create truncates any existing file at outFilePath.
            wrtrOutFile = New IO.StreamWriter(fsOutFile, encodeOutFile)
            wrtrOutFile.Write(strHTML)

            ' The writer is closed first so its buffer is flushed into the FileStream before that
            ' stream closes; closing them again in Finally has no further effect.
            wrtrOutFile.Close()
            fsOutFile.Close()

            ' We are done with the stuff.
            Return True

        Catch ex As Exception
            ' An unknown encoding name, an unreadable input or an unwritable output all end here.
            ' The string overload catches its own errors and returns the unmerged text, so a
            ' failed merge alone still writes a file and returns True.
            Dim bmEx As BMException
            bmEx = New BMException(BMException.exType.LikelyBug, "Common", ex.Message, ex.StackTrace, "", 0, "", "")
            bmEx.Log()
            Return False
        Finally
            If Not IsNothing(rdrInputFile) Then
                rdrInputFile.Close()
            End If
            If Not IsNothing(wrtrOutFile) Then
                wrtrOutFile.Close()
            End If
            If Not IsNothing(fsOutFile) Then
                fsOutFile.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' The same reading step as above, but it returns the merged text instead of writing a file.
    ''' </summary>
    Public Overloads Function MergeHTMLWithData(ByVal inputFilePath As String, _
                                                ByVal inputFileEncoding As String, _
                                                ByVal mergeCode As String, _
                                                ByVal dataTblToMerge As DataTable, _
                                                ByVal dataTblToMergeEncoding As String, _
                                                Optional ByVal outEncoding As String = "UTF-8") As String

        Dim rdrInputFile As IO.StreamReader = Nothing

        Dim strHTML As String = ""

        Try
            Dim encodeInFile As System.Text.Encoding = System.Text.Encoding.GetEncoding(inputFileEncoding)
            Dim encodeOutFile As System.Text.Encoding = System.Text.Encoding.GetEncoding(outEncoding)

            ' Read the input file
            rdrInputFile = New IO.StreamReader(inputFilePath, encodeInFile)
            strHTML = rdrInputFile.ReadToEnd
            rdrInputFile.Close()

            ' Do the merging
            Return MergeHTMLWithData(dataTblToMerge, dataTblToMergeEncoding, strHTML, inputFileEncoding, mergeCode, outEncoding)
        Catch ex As Exception
            Dim bmEx As BMException
            bmEx = New BMException(BMException.exType.LikelyBug, "Common", ex.Message, ex.StackTrace, "", 0, "", "")
            bmEx.Log()

            ' This is "" when reading failed, or the file text when a later step failed.
            Return strHTML
        Finally
            If Not IsNothing(rdrInputFile) Then
                rdrInputFile.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Does the DataTable merge; values come only from Rows(0), so an empty table raises an error
    ''' and the original inputHTML is returned.
    ''' </summary>
    Public Overloads Function MergeHTMLWithData(ByVal dataTblToMerge As DataTable, _
                                                ByVal dataTblToMergeEncoding As String, _
                                                ByVal inputHTML As String, _
                                                ByVal inputHTMLEncoding As String, _
                                                ByVal mergeCode As String, _
                                                Optional ByVal outEncoding As String = "UTF-8") As String


        Try
            Dim encodeInHTML As System.Text.Encoding = System.Text.Encoding.GetEncoding(inputHTMLEncoding)
            Dim encodeInDataTable As System.Text.Encoding = System.Text.Encoding.GetEncoding(dataTblToMergeEncoding)
            Dim encodeOutHTML As System.Text.Encoding = System.Text.Encoding.GetEncoding(outEncoding)

            Dim strHTML As String
            ' Encoding names are compared as text ignoring case. When they differ, the text is
            ' encoded with the input encoding, converted to the output encoding and decoded again,
            ' so characters the output encoding cannot hold are replaced by that encoding's
            ' fallback.
            If inputHTMLEncoding.ToUpper <> outEncoding.ToUpper Then
                strHTML = encodeOutHTML.GetString(System.Text.Encoding.Convert(encodeInHTML, encodeOutHTML, encodeInHTML.GetBytes(inputHTML)))
            Else
                strHTML = inputHTML
            End If

            ' Get the collection of column names of the data table
            Dim myDatatableCol As DataColumnCollection = dataTblToMerge.Columns
            Dim i As Integer
            Dim strColName, strValue As String
            For i = 0 To myDatatableCol.Count - 1
                strColName = dataTblToMerge.Columns(i).ColumnName
                ' A DBNull value replaces its token with "" rather than leaving the token in
                ' place.
                If Not dataTblToMerge.Rows(0).IsNull(strColName) Then ' strColName does not refer to an input param.
                    ' Test if inputDataEncoding is inputHTMLEncoding then
                    ' we would have saved ourselves a line of code by not doing the Encoding stuff at all
                    If dataTblToMergeEncoding.ToUpper <> outEncoding.ToUpper Then
                        ' Same round trip as for the HTML; CStr of a non-string column uses the
                        ' current culture's formatting.
                        strValue = encodeOutHTML.GetString(System.Text.Encoding.Convert(encodeInDataTable, encodeOutHTML, encodeInDataTable.GetBytes(CStr(dataTblToMerge.Rows(0).Item(strColName)))))
                    Else
                        strValue = CStr(dataTblToMerge.Rows(0).Item(strColName))
                    End If
                Else
                    strValue = ""
                End If
                ' String.Replace is case-sensitive and columns run in table order with no sorting,
                ' so when one column name begins another, whichever column comes first is also
                ' replaced inside the longer token. A value that itself contains a later token is
                ' replaced again.
                strHTML = strHTML.Replace(mergeCode & strColName, strValue)
            Next i

            ' And now handle the mergeFields like {time} {date}
            ReplaceStandardTags(strHTML)
            Return strHTML
        Catch ex As Exception
            Dim bmEx As BMException
            bmEx = New BMException(BMException.exType.LikelyBug, "Common", ex.Message, ex.StackTrace, "", 0, "", "")
            bmEx.Log()

            ' Any failure returns the caller's text unchanged, with no partial replacements.
            Return inputHTML
        End Try
    End Function

    ''' <summary>
    ''' StringDictionary version of the file-to-file overload, with the same write, close and error
    ''' rules.
    ''' </summary>
    Public Overloads Function MergeHTMLWithData(ByVal inputFilePath As String, _
                                                ByVal inputFileEncoding As String, _
                                                ByVal sdToMerge As Collections.Specialized.StringDictionary, _
                                                ByVal sdToMergeEncoding As String, _
                                                ByVal mergeCode As String, _
                                                ByVal outFilePath As String, _
                                                Optional ByVal outEncoding As String = "UTF-8") As Boolean

        Dim rdrInputFile As IO.StreamReader = Nothing
        Dim fsOutFile As IO.FileStream = Nothing
        Dim wrtrOutFile As IO.StreamWriter = Nothing

        Dim strHTML As String = ""

        Try
            Dim encodeInFile As System.Text.Encoding = System.Text.Encoding.GetEncoding(inputFileEncoding)
            Dim encodeOutFile As System.Text.Encoding = System.Text.Encoding.GetEncoding(outEncoding)

            ' Read the input file
            rdrInputFile = New IO.StreamReader(inputFilePath, encodeInFile)
            strHTML = rdrInputFile.ReadToEnd
            rdrInputFile.Close()

            ' Do the merging
            strHTML = MergeHTMLWithData(sdToMerge, sdToMergeEncoding, strHTML, inputFileEncoding, mergeCode, outEncoding)

            ' Now write out the file
            fsOutFile = New IO.FileStream(outFilePath, IO.FileMode.Create)
            ' Written with the output encoding, which matches the encoding the merged text was
            ' converted to.
            wrtrOutFile = New IO.StreamWriter(fsOutFile, encodeOutFile)
            wrtrOutFile.Write(strHTML)

            wrtrOutFile.Close()
            fsOutFile.Close()

            ' We are done with the stuff.
            Return True

        Catch ex As Exception
            Dim bmEx As BMException
            bmEx = New BMException(BMException.exType.LikelyBug, "Common", ex.Message, ex.StackTrace, "", 0, "", "")
            bmEx.Log()
            Return False
        Finally
            If Not IsNothing(rdrInputFile) Then
                rdrInputFile.Close()
            End If
            If Not IsNothing(wrtrOutFile) Then
                wrtrOutFile.Close()
            End If
            If Not IsNothing(fsOutFile) Then
                fsOutFile.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' StringDictionary version of the file-to-string overload; the dictionary comes after
    ''' mergeCode here.
    ''' </summary>
    Public Overloads Function MergeHTMLWithData(ByVal inputFilePath As String, _
                                                ByVal inputFileEncoding As String, _
                                                ByVal mergeCode As String, _
                                                ByVal sdToMerge As Collections.Specialized.StringDictionary, _
                                                ByVal sdToMergeEncoding As String, _
                                                Optional ByVal outEncoding As String = "UTF-8") As String

        Dim rdrInputFile As IO.StreamReader = Nothing

        Dim strHTML As String = ""

        Try
            Dim encodeInFile As System.Text.Encoding = System.Text.Encoding.GetEncoding(inputFileEncoding)
            Dim encodeOutFile As System.Text.Encoding = System.Text.Encoding.GetEncoding(outEncoding)

            ' Read the input file
            rdrInputFile = New IO.StreamReader(inputFilePath, encodeInFile)
            strHTML = rdrInputFile.ReadToEnd
            rdrInputFile.Close()

            ' Do the merging
            Return MergeHTMLWithData(sdToMerge, sdToMergeEncoding, strHTML, inputFileEncoding, mergeCode, outEncoding)
        Catch ex As Exception
            Dim bmEx As BMException
            bmEx = New BMException(BMException.exType.LikelyBug, "Common", ex.Message, ex.StackTrace, "", 0, "", "")
            bmEx.Log()

            ' Empty when reading failed, since strHTML still holds its initial value.
            Return strHTML
        Finally
            If Not IsNothing(rdrInputFile) Then
                rdrInputFile.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Does the StringDictionary merge. Every key is treated as a field, and there is no null check
    ''' like the DataTable path has.
    ''' </summary>
    Public Overloads Function MergeHTMLWithData(ByVal sdToMerge As Collections.Specialized.StringDictionary, _
                                                ByVal sdToMergeEncoding As String, _
                                                ByVal inputHTML As String, _
                                                ByVal inputHTMLEncoding As String, _
                                                ByVal mergeCode As String, _
                                                Optional ByVal outEncoding As String = "UTF-8") As String


        Try
            Dim encodeInHTML As System.Text.Encoding = System.Text.Encoding.GetEncoding(inputHTMLEncoding)
            Dim encodeInDictionary As System.Text.Encoding = System.Text.Encoding.GetEncoding(sdToMergeEncoding)
            Dim encodeOutHTML As System.Text.Encoding = System.Text.Encoding.GetEncoding(outEncoding)

            Dim strHTML As String
            ' The same encoding round trip as the DataTable overload, applied to the whole
            ' template.
            If inputHTMLEncoding.ToUpper <> outEncoding.ToUpper Then
                strHTML = encodeOutHTML.GetString(System.Text.Encoding.Convert(encodeInHTML, encodeOutHTML, encodeInHTML.GetBytes(inputHTML)))
            Else
                strHTML = inputHTML
            End If


            Dim i As Integer
            Dim strColName, strValue As String
            ' A VB bound of Count gives Count + 1 slots, so the last slot stays Nothing; with an
            ' empty dictionary the single slot is unused and the loop below does not run.
            Dim arrKeys(sdToMerge.Count) As String

            ' StringDictionary returns its keys lower-cased, so these names may differ in case
            ' from the ones the caller added.
            sdToMerge.Keys.CopyTo(arrKeys, 0)

            ' Sort arrKeys by Decreasing length of each string in the array
            Util.SortByLength(arrKeys, sdToMerge.Count)

            ' Only indexes Count - 1 down to 0 are read, so the extra Nothing slot is skipped; the
            ' order follows whatever Util.SortByLength left in the array.
            For i = sdToMerge.Count - 1 To 0 Step -1
                strColName = arrKeys(i)
                ' When the encodings differ, a Nothing value makes GetBytes throw, which ends the
                ' merge through the Catch below.
                If sdToMergeEncoding.ToUpper <> outEncoding.ToUpper Then
                    strValue = encodeOutHTML.GetString(System.Text.Encoding.Convert(encodeInDictionary, encodeOutHTML, encodeInDictionary.GetBytes(sdToMerge.Item(arrKeys(i)))))
                Else
                    strValue = sdToMerge.Item(arrKeys(i))
                End If
                ' Replacement uses Util.StringReplace in CaseInsensitive mode rather than
                ' String.Replace as in the DataTable overload, so lower-cased keys can still match
                ' tokens written in other cases.
                strHTML = Util.StringReplace(strHTML, mergeCode & strColName, strValue, StringRepaceMode.CaseInsensitive)
            Next

            ' And now handle the mergeFields like {time} {date}
            ReplaceStandardTags(strHTML)
            Return strHTML
        Catch ex As Exception
            Dim bmEx As BMException
            bmEx = New BMException(BMException.exType.LikelyBug, "Common", ex.Message, ex.StackTrace, "", 0, "", "")
            bmEx.Log()

            ' As in the DataTable overload, any failure returns the input text as given.
            Return inputHTML
        End Try
    End Function

    ''' <summary>
    ''' Changes the caller's string through ByRef; the Boolean result is always True and the callers
    ''' ignore it.
    ''' </summary>
    Private Function ReplaceStandardTags(ByRef inputHTML As String) As Boolean

        Dim myTime As DateTime
        ' Now is read once, so every tag in one document shows the same instant.
        myTime = Now

        ' These tags always start with a backtick whatever mergeCode is, and they run after field
        ' replacement, so a merged value that contains a tag is expanded too.
        inputHTML = inputHTML.Replace("`date0", Format(myTime, "yyyyMMdd"))
        inputHTML = inputHTML.Replace("`date1", Format(myTime, "M/d/yy"))
        inputHTML = inputHTML.Replace("`date2", Format(myTime, "d/M/yy"))
        inputHTML = inputHTML.Replace("`date3", Format(myTime, "d/MMM/yy"))
        inputHTML = inputHTML.Replace("`date4", Format(myTime, "M/d/yyyy"))
        inputHTML = inputHTML.Replace("`date5", Format(myTime, "d MMM yyyy"))
        inputHTML = inputHTML.Replace("`date6", Format(myTime, "MMMM d, yyyy"))
        inputHTML = inputHTML.Replace("`date7", Format(myTime, "yy M d"))
        inputHTML = inputHTML.Replace("`date8", Format(myTime, "yy-M-d"))
        inputHTML = inputHTML.Replace("`date9", Format(myTime, "yyMMdd"))
        inputHTML = inputHTML.Replace("`time1", Format(myTime, "HH:mm"))
        inputHTML = inputHTML.Replace("`time2", Format(myTime, "HH:mm:ss"))
        ' In custom formats ":" and "/" become the current culture's separators and "tt" its AM/PM
        ' designator, so at 14:05 with en-US settings `time1 gives 14:05, `time3 gives 02:05PM and
        ' `time4 gives 1405.
        inputHTML = inputHTML.Replace("`time3", Format(myTime, "hh:mmtt"))
        inputHTML = inputHTML.Replace("`time4", Format(myTime, "HHmm"))

        Return True
    End Function
End Class
