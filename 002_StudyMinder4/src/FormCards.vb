Imports System.IO
Imports System.Net
Imports App
Imports App.MyShortcuts.AppSession

Public NotInheritable Class FormCards

    ''' <summary>
    ''' These texts are fetched from ResourceStrings once, when the form is constructed. The code
    ''' below reads IntroText for Label1, and reads SuccessMessage, WarningMessage and
    ''' FailureMessage when AddImage fills Label5.
    ''' </summary>
    Friend HintText As String = ResourceStrings.GetString(38106)
    Friend PromptText As String = ResourceStrings.GetString(38286)
    Friend ErrorPrefixText As String = ResourceStrings.GetString(38299)
    Friend IntroText As String = "Account"
    ''' <summary>
    ''' Shown when error_type equals resource string 37745. That is the value set when the online
    ''' reply comes back empty.
    ''' </summary>
    Friend SuccessMessage As String = ResourceStrings.GetString(38871)
    Friend WarningMessage As String = ResourceStrings.GetString(39671)
    Friend FailureMessage As String = ResourceStrings.GetString(40223)
    Friend FallbackText As String = ResourceStrings.GetString(40294)

    Private Sub FormCards_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The window is centred as if it were 446 pixels tall and then cut to ButtonRegister.Top +
        ' 69 = 142 + 69 = 211. This hides Label5 and the error-code controls below the Register
        ' button until a failure expands the form.
        Me.TopMost = True
        Me.Height = 211
        ' Register stays disabled until TextBoxKey_TextChanged sees some text.
        ButtonRegister.Enabled = False
        TextBoxKey.Enabled = True
        TextBoxErrorCode.Visible = False
        Label1.Text = IntroText
        LabelError.Visible = False
        Me.Height = 446
        ' Integer division keeps the position whole. For example, a 1280-wide working area and a
        ' 452-wide form give a Left of 414.
        Me.Left = (My.Computer.Screen.WorkingArea.Width - Me.Width) \ 2
        Me.Top = (My.Computer.Screen.WorkingArea.Height - Me.Height) \ 2
        Me.Height = ButtonRegister.Top + 69

    End Sub

    Private Sub ButtonRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRegister.Click
        RegisterCode()
    End Sub

    ''' <summary>
    ''' Every failure path jumps to AddImage. A code that passes decoding but does not match returns
    ''' through mid1 with no message and leaves the dialog unchanged.
    ''' </summary>
    Private Sub RegisterCode()

        Dim array As String()
        Dim error_type As String
        Dim sum As Integer
        Dim sum_int As Integer
        Dim sum_string As String
        Dim password As String
        Dim i As Integer
        Dim n As Integer
        Dim m As Integer
        Dim t As Integer
        Dim name_email As String
        Dim asc4 As Integer
        Dim st_arr() As String
        Dim err_arr() As String
        Dim web_address As String
        Dim result As String
        Dim options As MsgBoxStyle
        Dim title As String
        Dim response As Integer
        Dim expireyear As String
        Dim ns As XNamespace = ""
        Dim MyValue As Object
        Dim StartPathmy As String
        Dim myinfo As System.IO.DirectoryInfo
        Dim MyDateString As String
        Dim myerr As String
        Dim mySchool As School
        Dim ecode As String

        Dim webStream As Stream
        Dim reader As StreamReader
        Dim objRequest As System.Net.WebRequest
        Dim objResponse As System.Net.HttpWebResponse
        Dim ex As Exception

        Dim doc As XDocument
        Dim element1 As XElement
        Dim element2 As XElement
        Dim element3 As XElement

        Dim doc1 As XDocument
        Dim xAuthor As XElement
        Dim xName As XName = ns + "users"

        error_type = "OK"
        expireyear = "Expire year"
        title = "Error"
        options = MsgBoxStyle.Information

        ' The password comes from the creation time of the Program Files folder. Each of the last
        ' six characters of its OLE Automation date text indexes, in order, one of MyV1 to MyV6.
        ' The decoding loop later reads the first six characters of the password as single digits.
        StartPathmy = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
        ' Mono has no Program Files folder (the path is ""): the root of the program's drive stands in.
        If StartPathmy = "" Then StartPathmy = Path.GetPathRoot(My.Application.Info.DirectoryPath)
        myinfo = My.Computer.FileSystem.GetDirectoryInfo(StartPathmy)
        MyValue = myinfo.CreationTime.ToOADate()
        MyDateString = CStr(MyValue)
        MyDateString = Replace(MyDateString, ",", "")
        ' Reads from MyValue again, so the result is the last six characters of the unmodified
        ' date text.
        MyDateString = Microsoft.VisualBasic.Right(CStr(MyValue), 6)
        password = ""
        password = password + AppOptions.MyV1(CInt(Mid(MyDateString, 1, 1)))
        password = password + AppOptions.MyV2(CInt(Mid(MyDateString, 2, 1)))
        password = password + AppOptions.MyV3(CInt(Mid(MyDateString, 3, 1)))
        password = password + AppOptions.MyV4(CInt(Mid(MyDateString, 4, 1)))
        password = password + AppOptions.MyV5(CInt(Mid(MyDateString, 5, 1)))
        password = password + AppOptions.MyV6(CInt(Mid(MyDateString, 6, 1)))

        Dim ecode2 As String
        ecode2 = TextBoxKey.Text

        'checking error code number format
        If Len(ecode2) = 69 Then
            ' The 69-character form is ten groups of six with dashes at positions 7, 14, ..., 63,
            ' because 10 * 6 + 9 = 69.
            i = 7
            While i <= 63
                If Mid(ecode2, i, 1) <> "-" Then
                    error_type = "wrong format"
                End If
                i = i + 7
            End While

            ' Every non-dash character must be 0-9 (codes 48-57) or A-Z (codes 65-90). Lowercase
            ' letters fail the greater-than-90 test.
            i = 1
            While i <= 69
                If Asc(Mid(ecode2, i, 1)) <> 45 Then 'skip  -
                    If Asc(Mid(ecode2, i, 1)) < 48 Then 'not numeric and not alphabetic char
                        error_type = "wrong format"
                    ElseIf Asc(Mid(ecode2, i, 1)) > 90 Then
                        error_type = "wrong format"
                    ElseIf Asc(Mid(ecode2, i, 1)) > 57 And Asc(Mid(ecode2, i, 1)) < 65 Then
                        error_type = "wrong format"
                    End If
                End If
                i = i + 1
            End While
            If error_type = "wrong format" Then
                error_type = "wrong format"
                GoTo AddImage
            End If
            ' A well-formed 69-character code gets no checksum and no online confirmation. It goes
            ' straight to decoding.
            ecode = ecode2
        ElseIf Len(ecode2) = 34 Then 'only first part of error code 

            ' The 34-character form is the first five groups of the long form, with dashes at 7,
            ' 14, 21 and 28. Positions 31-34, the last four characters of group five, hold a
            ' checksum.
            i = 7
            While i <= 28
                If Mid(ecode2, i, 1) <> "-" Then
                    error_type = "wrong format"
                End If
                i = i + 7
            End While
            If error_type = "wrong format" Then
                GoTo AddImage
            End If

            ' Sums the character codes of the 26 non-dash characters in positions 1-30. For
            ' example, 26 zeros give 26 * 48 = 1248.
            i = 1
            sum = 0
            While i <= 30
                If Asc(Mid(ecode2, i, 1)) <> 45 Then 'skip  -
                    If Asc(Mid(ecode2, i, 1)) < 48 Then 'not numeric and not alphabetic char
                        error_type = "wrong format"
                    ElseIf Asc(Mid(ecode2, i, 1)) > 90 Then
                        error_type = "wrong format"
                    ElseIf Asc(Mid(ecode2, i, 1)) > 57 And Asc(Mid(ecode2, i, 1)) < 65 Then
                        error_type = "wrong format"
                    End If
                    If error_type <> "wrong format" Then
                        sum = sum + Asc(Mid(ecode2, i, 1))
                    End If
                End If
                i = i + 1
            End While
            If error_type = "wrong format" Then
                GoTo AddImage
            End If

            sum_int = 0
            sum_string = ""
            ' Each checksum character is shifted down 20 codes to recover one digit. A sum of 1248
            ' must therefore be written as EFHL, because E (69) minus 20 gives 1 (49). These four
            ' positions skip the character-range check above.
            i = 31
            While i <= 34
                sum_string = sum_string + Chr(Asc(Mid(ecode2, i, 1)) - 20)
                i = i + 1
            End While

            ' IsNumeric guards CInt against a checksum that does not decode to digits.
            If IsNumeric(sum_string) = False Then
                error_type = "wrong format"
            End If
            If error_type <> "wrong format" Then
                sum_int = CInt(sum_string)
                If sum = sum_int Then
                    error_type = "OK"
                Else
                    error_type = "wrong format"
                End If
            End If

            If error_type <> "OK" Then
                GoTo AddImage
            End If

            ecode2 = TextBoxKey.Text

            ' The request address is the code and the password, each followed by [end], behind an
            ' [errors] prefix.
            st_arr = {"[errors]", ecode2, "[end]", password, "[end]"}
            web_address = String.Concat(st_arr)

            result = ""
            ' Any exception is swallowed. A failed request leaves result empty and takes the
            ' empty-reply branch below.
            Try
                objRequest = System.Net.WebRequest.Create(web_address)
                objRequest.Credentials = CredentialCache.DefaultCredentials
                objResponse = objRequest.GetResponse
                webStream = objResponse.GetResponseStream()
                reader = New StreamReader(webStream)
                result = reader.ReadToEnd
                reader.Close()
                webStream.Close()
                objResponse.Close()

            Catch ex
            End Try

            myerr = Replace(result, vbCrLf, "") 'remove cr lf
            ' An empty reply shows SuccessMessage through AddImage and puts the password into
            ' TextBoxErrorCode.
            If myerr = "" Then
                error_type = ResourceStrings.GetString(37745)
                GoTo AddImage
            End If

            If Len(myerr) < 10 Then
                error_type = "wrong format"
                GoTo AddImage
            End If
            ' The status is the text between the first } and the next ]. For example, a reply
            ' containing }OK] gives OK. Any other status becomes error_type, so a status of wrong
            ' email selects WarningMessage.
            array = Split(myerr, "}", 2)
            If UBound(array) < 1 Then
                error_type = "wrong format"
                GoTo AddImage
            End If

            array = Split(array(1), "]", 2)
            If array(0) = "" Then
                error_type = "wrong format"
                GoTo AddImage
            End If

            If myerr = "wrong error code" Or myerr = "wrong email" Then
                error_type = myerr
                GoTo AddImage
            End If

            If array(0) <> "OK" Then
                error_type = array(0)
                GoTo AddImage
            End If

            myerr = array(0)
            ecode = result

            'decryption of error code
            'checking error code
            array = Split(ecode, ResourceStrings.GetString(37820), 2) 'first section of error code
            ' The 69-character code is cut from the raw result, not from myerr. It is the text
            ' after resource marker 37820 up to the next ], and it must be exactly 69 characters
            ' long.
            If UBound(array) < 1 Then
                error_type = "wrong format"
                GoTo AddImage
            End If
            err_arr = Split(array(1), "]", 2)

            If err_arr(0) = "" Then
                error_type = "wrong format"
                GoTo AddImage
            End If
            If Len(err_arr(0)) <> 69 Then
                error_type = "wrong format"
                GoTo AddImage
            End If

            ecode = err_arr(0)

        Else
            error_type = "wrong format"
            GoTo AddImage
        End If

        'testing error code integrity

        name_email = ""
        ' Decodes the ten groups position by position, at n * 7 + m + 1, and uses password digit m
        ' + 1 for column m. A character's index t in AppOptions.vane, minus that digit and wrapped
        ' into 0-35, maps to 0-9 (plus 48) or A-Z (plus 55). For example, t = 3 with digit 7 gives
        ' -4, which wraps to 32 and becomes W (87).
        n = 0
        While n < 10


            m = 0
            While m < 6
                If Mid(ecode, n * 7 + m + 1, 1) <> "-" Then


                    t = 0
                    While t < 36
                        ' A character found nowhere in vane adds nothing, and one found at several
                        ' indexes adds several characters, so name_email can differ in length from
                        ' ecode.
                        If AppOptions.vane(t) = Mid(ecode, n * 7 + m + 1, 1) Then
                            asc4 = t - CInt(Mid(password, m + 1, 1))
                            If asc4 < 0 Then
                                asc4 = asc4 + 36
                            End If

                            If asc4 < 10 Then
                                asc4 = asc4 + 48
                            Else
                                asc4 = asc4 + 55
                            End If
                            name_email = name_email + Chr(asc4)
                        End If
                        t = t + 1
                    End While

                Else
                    name_email = name_email + "-"
                End If
                m = m + 1
            End While

            ' Restores the dash between groups, except after the tenth, so the result keeps the
            ' 69-character layout before the comparison.
            If n <> 9 Then
                name_email = name_email + "-"
            End If

            n = n + 1
        End While


        ' On a match, the message box is shown before any file is written.
        If name_email = AppOptions.InstallInfoFileEmail Then
            AppOptions.runindayonly = True
            response = MsgBox(expireyear, options, title)
            ' The profile is saved under a temporary name first. Then errors.dat is deleted and
            ' the saved file is renamed to ustudy4.setz, so the rename needs the save to have
            ' succeeded.
            StartPathmy = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\" & "uinfoz4.setz"
            doc = New XDocument()

            doc1 = New XDocument(New XDeclaration("1.0", "utf-8", "yes"), Nothing)
            doc1.Add(New XComment("created by Talbelia, (c) 2000-2012 Talbelia"))
            xAuthor = New XElement(xName)
            xAuthor.Add("")
            doc1.Add(xAuthor)
            doc = doc1

            element1 = New XElement("profile")
            element2 = New XElement("registration", TextBoxKey.Text)
            element1.Add(element2)

            ' Stores the 69-character code that was decoded, whether it was typed or taken from
            ' the online reply, next to the text the user typed.
            element3 = New XElement("errorcode", ecode)
            element1.Add(element3)

            element2 = New XElement("created", DateTime.Now.ToShortDateString)
            element1.Add(element2)

            ' Finds the root by name. This works because ns is empty, so xName is just users.
            doc.Element("users").Add(element1)
            doc.Save(StartPathmy)

            StartPathmy = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\" & "errors.dat"

            My.Computer.FileSystem.DeleteFile(StartPathmy)

            StartPathmy = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\" & "uinfoz4.setz"
            My.Computer.FileSystem.RenameFile(StartPathmy, "ustudy4.setz")

            mySchool = New School

            ' Keeps the first eight characters of the current Windows user name and stores
            ' School.FileEncrypt of it in ProgramPassword.
            AppOptions.StudyMinderName = Microsoft.VisualBasic.Left(My.User.Name, 8)
            AppOptions.ProgramPassword = mySchool.FileEncrypt(AppOptions.StudyMinderName)

            ' Hides the form rather than closing it.
            Me.Hide()
            GoTo mid1
        End If

        GoTo mid1

AddImage:

        ' The failure display clears runindayonly and disables both the key box and Register. From
        ' here the user can only close the dialog with OK.
        AppOptions.runindayonly = False

        ButtonRegister.Enabled = False

        TextBoxKey.Enabled = False

        If error_type = ResourceStrings.GetString(37745) Then
            Me.Label5.Text = SuccessMessage
            TextBoxErrorCode.Visible = True

            LabelError.Visible = True

            TextBoxErrorCode.Text = password

        ElseIf error_type = "wrong email" Then
            Me.Label5.Text = WarningMessage
        Else
            Me.Label5.Text = FailureMessage
        End If

        ' Grows the form to ButtonOk.Top + 69 = 452, which reveals Label5, the error-code controls
        ' and the OK button.
        Me.Height = ButtonOk.Top + 69

        Exit Sub


mid1:
        Exit Sub


    End Sub


    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        Me.Close()
    End Sub

    Private Sub TextBoxKey_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxKey.TextChanged
        ' Because TextBoxKey is disabled after a failure, this handler can no longer re-enable
        ' Register.
        If TextBoxKey.Text <> "" Then
            Me.ButtonRegister.Enabled = True
        Else
            Me.ButtonRegister.Enabled = False
        End If

    End Sub

End Class
