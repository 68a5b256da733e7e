Imports System.Net
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports Microsoft.Win32

''' <summary>
''' A Windows form that activates the program by sending the entered name, email and 16-character
''' key to a web service, and that stores the details in the registry when the service accepts them.
''' The button handler calls activatesoft, which first probes for a connection with
''' IsConnectionAvailable. It then builds the key from the four serial boxes and maps its mixed
''' return value to a dialog result or a message. The clipboard label fills those same four boxes.
''' Separately, check derives a 16-digit serial locally from name and email through repeated MD5
''' hashing, truncation and letter-to-digit substitution.
''' </summary>
Public Class Act
    ''' <summary>
    ''' Returns the 32-character lowercase hex MD5 of the ASCII bytes of the input, two digits per
    ''' byte via "x2". Under ASCII encoding, non-ASCII characters become "?" before hashing.
    ''' </summary>
    Public Function MD5Hash(ByVal strToHash As String) As String

        'String Variable to Store the MD5 Hash Value
        Dim MD5Value As String = ""

        ' Empty input skips the hash and returns a fixed 32-character literal.
        If strToHash = "" Then
            MD5Value = "d41d8cd98f00b204e9800998ecf8427e"

        Else

            'Create an Instance of the Md5 Hash Crypto Service provider
            Dim md5Obj As New System.Security.Cryptography.MD5CryptoServiceProvider()

            'Get Select Key as Byte Array
            Dim bytesToHash() As Byte = System.Text.Encoding.ASCII.GetBytes(strToHash)

            'Convert Byte to MD5 Byte Array
            bytesToHash = md5Obj.ComputeHash(bytesToHash)

            'Convert MD5 byte Values to String
            For Each b As Byte In bytesToHash
                MD5Value += b.ToString("x2")
            Next
        End If

        Return MD5Value
    End Function

    Private Sub Activate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Has no declared return type, so it returns an Object holding a String. Each Remove(14, 18)
    ''' cuts a 32-character hash down to its first 14 characters, so name and email each end as 14
    ''' characters. Their 28-character concatenation is hashed again and cut at index 16, which
    ''' gives a 16-character result. That length matches the four 4-character serial boxes.
    ''' </summary>
    Public Function check(ByVal name As String, ByVal email As String)
        name = MD5Hash(name)
        name = MD5Hash(name)
        name = MD5Hash(name)
        ' Indexes 14 through 31 are dropped. The following MD5Hash call turns the 14 characters
        ' back into 32.
        name = name.Remove(14, 18)
        name = MD5Hash(name)
        name = name.Remove(14, 18)
        name = MD5Hash(name)
        name = name.Remove(14, 18)
        ' Hash output holds only 0-9 and a-f, so only the a-f replacements change anything here.
        ' Here "c" becomes "7", while the email and sum tables map "c" to "6".
        name = name.Replace("a", "2")
        name = name.Replace("b", "4")
        name = name.Replace("c", "7")
        name = name.Replace("d", "8")
        name = name.Replace("e", "0")
        name = name.Replace("f", "1")
        name = name.Replace("g", "3")
        name = name.Replace("h", "5")
        name = name.Replace("i", "7")
        name = name.Replace("j", "9")
        name = name.Replace("k", "2")
        name = name.Replace("l", "4")
        name = name.Replace("m", "6")
        name = name.Replace("n", "8")
        name = name.Replace("o", "0")
        name = name.Replace("p", "1")
        name = name.Replace("q", "3")
        name = name.Replace("r", "5")
        name = name.Replace("s", "7")
        name = name.Replace("t", "9")
        name = name.Replace("u", "2")
        name = name.Replace("v", "4")
        name = name.Replace("w", "6")
        name = name.Replace("x", "8")
        name = name.Replace("y", "0")
        name = name.Replace("z", "1")
        name = name.Replace(" ", "1")
        email = MD5Hash(email)
        email = email.Remove(14, 18)
        email = email.Replace("a", "2")
        email = email.Replace("b", "4")
        email = email.Replace("c", "6")
        email = email.Replace("d", "8")
        email = email.Replace("e", "0")
        email = email.Replace("f", "1")
        email = email.Replace("g", "3")
        email = email.Replace("h", "5")
        email = email.Replace("i", "7")
        email = email.Replace("j", "9")
        email = email.Replace("k", "2")
        email = email.Replace("l", "4")
        email = email.Replace("m", "6")
        email = email.Replace("n", "8")
        email = email.Replace("o", "0")
        email = email.Replace("p", "1")
        email = email.Replace("q", "3")
        email = email.Replace("r", "5")
        email = email.Replace("s", "7")
        email = email.Replace("t", "9")
        email = email.Replace("u", "2")
        email = email.Replace("v", "4")
        email = email.Replace("w", "6")
        email = email.Replace("x", "8")
        email = email.Replace("y", "0")
        email = email.Replace("z", "1")
        ' These symbol replacements run on hex text, so they never find a match.
        email = email.Replace("@", "1")
        email = email.Replace("_", "1")
        email = email.Replace("!", "1")
        email = email.Replace("-", "1")
        ' Email digits come first, then name digits. Swapping the order would change every serial.
        Dim sum As String = email + name
        sum = MD5Hash(sum)
        sum = sum.Replace("a", "2")
        sum = sum.Replace("b", "4")
        sum = sum.Replace("c", "6")
        sum = sum.Replace("d", "8")
        sum = sum.Replace("e", "0")
        sum = sum.Replace("f", "1")
        sum = sum.Replace("g", "3")
        sum = sum.Replace("h", "5")
        sum = sum.Replace("i", "7")
        sum = sum.Replace("j", "9")
        sum = sum.Replace("k", "2")
        sum = sum.Replace("l", "4")
        sum = sum.Replace("m", "6")
        sum = sum.Replace("n", "8")
        sum = sum.Replace("o", "0")
        sum = sum.Replace("p", "1")
        sum = sum.Replace("q", "3")
        sum = sum.Replace("r", "5")
        sum = sum.Replace("s", "7")
        sum = sum.Replace("t", "9")
        sum = sum.Replace("u", "2")
        sum = sum.Replace("v", "4")
        sum = sum.Replace("w", "6")
        sum = sum.Replace("x", "8")
        sum = sum.Replace("y", "0")
        sum = sum.Replace("z", "1")
        ' Keeps the first 16 of the 32 digits.
        sum = sum.Remove(16, 16)
        Return sum
    End Function
    ''' <summary>
    ''' Any exception from creating or sending the request is treated as no connection. GetResponse
    ''' throws on error HTTP statuses, so a reachable server that answers with an error status also
    ''' yields False.
    ''' </summary>
    Private Function IsConnectionAvailable() As Boolean
        Dim uriSite As Uri = New Uri("http://www.dorvinex.org/")

        Dim wreq As System.Net.WebRequest
        Dim wresp As System.Net.WebResponse

        ' Create the request for the URL.  
        wreq = System.Net.WebRequest.Create(uriSite)

        Try
            ' If the URL returns a response. then there is a connection  
            ' Get the response  
            wresp = wreq.GetResponse()

            ' Release the response object resources.  
            wresp.Close()
            wreq = Nothing
            Return True

        Catch e As Exception

            ' Error, there is no connection  
            ' Release the request object resources.  
            wreq = Nothing
            Return False

        End Try

    End Function


    ''' <summary>
    ''' Returns 1 on acceptance, 0 on rejection or a non-OK status, and the string "ic" when the
    ''' probe fails. The caller relies on CStr to compare all three as strings.
    ''' </summary>
    Public Function activatesoft()
        ' The key is built from the boxes in order ser1 to ser4, the same order lab_clipcop_Click
        ' fills them.
        Dim key As String = ser1.Text.ToString & ser2.Text.ToString & ser3.Text.ToString & ser4.Text.ToString
        If IsConnectionAvailable() = True Then
            ' Each value is percent-escaped so characters such as "@" or "&" in the email cannot
            ' break the query string.
            Dim request As HttpWebRequest = DirectCast(WebRequest.Create("http://activate.dorvinex.org/mp3fsm.php?name=" & Uri.EscapeDataString(txtname.Text.ToString) & "&email=" & Uri.EscapeDataString(txtemail.Text.ToString) & "&serial=" & Uri.EscapeDataString(key)), HttpWebRequest)
            request.Method = "GET"
            request.UserAgent = "dorvinex.org MP3FSM " & My.Application.Info.Version.ToString
            request.Accept = "text/xml,application/xml,application/xhtml+xml,text/html;q=0.9,text/plain;q=0.8,image/png,*/*;q=0.5"
            request.Headers.Add(HttpRequestHeader.AcceptLanguage, "en-us,en;q=0.5")
            request.Headers.Add(HttpRequestHeader.AcceptCharset, "ISO-8859-1,utf-8;q=0.7,*;q=0.7")
            request.Headers.Add(HttpRequestHeader.Pragma, "no-cache")
            request.Headers.Add(HttpRequestHeader.CacheControl, "no-cache")
            Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
            Dim stream As New StreamReader(response.GetResponseStream, System.Text.Encoding.Default)
            If response.StatusCode = System.Net.HttpStatusCode.OK Then
                ' Only the first line of the body is read. The service is expected to answer with
                ' a single token.
                Dim str As Object = stream.ReadLine
                response.Close()
                MessageBox.Show(str)
                ' Only the exact text "goodtogo" counts as acceptance. The registry is written
                ' only in that case, so a rejected attempt leaves any earlier stored values in
                ' place.
                If str = "goodtogo" Then
                    Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\dorvinex.org\mp3fsm", "Name", txtname.Text.ToString)
                    Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\dorvinex.org\mp3fsm", "Email", txtemail.Text.ToString)
                    Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\dorvinex.org\mp3fsm", "Key", key)
                    Return 1

                Else
                    Return 0
                End If

            Else
                Return 0
            End If
        Else
            Return "ic"
        End If
    End Function

    Private Sub but_activate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but_activate.Click
        ' Any return value other than the three listed cases falls through and does nothing.
        Select Case CStr(activatesoft())
            Case "1"
                ' Setting DialogResult to OK closes the form when it is shown modally and reports
                ' success to the caller.
                DialogResult = Windows.Forms.DialogResult.OK
            Case "0"
                MessageBox.Show("Incorrect information!")
            Case "ic"
                MessageBox.Show("No internet Connection found!")
        End Select
    End Sub

    Private Sub lab_clipcop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lab_clipcop.Click
        ' Non-text clipboard content is ignored without a message.
        If Clipboard.GetDataObject.GetDataPresent(DataFormats.Text, False) Then
            ' The key must be exactly 16 characters, for example "ABCD1234EFGH5678", which splits
            ' into "ABCD", "1234", "EFGH" and "5678".
            If Clipboard.GetDataObject.GetData(DataFormats.Text, False).ToString.Length = 16 Then
                Dim clip As String = Clipboard.GetDataObject.GetData(DataFormats.Text, False).ToString
                ser1.Text = clip.Substring(0, 4)
                ser2.Text = clip.Substring(4, 4)
                ser3.Text = clip.Substring(8, 4)
                ser4.Text = clip.Substring(12, 4)
            Else
                MessageBox.Show("This is not the correct length of the Key")
            End If
        End If
    End Sub
End Class
