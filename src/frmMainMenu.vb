' Runs the main menu window. On load it fills the user labels from the UserT table and restores
' eighteen sponsor tiles from the Sponsor table and the thumbnails cached on disk. When the
' sponsor site answers, it refreshes one tile per launch from the web and advances a launch
' counter stored in UserT. The counter picks the slot: slots 1 to 18 download a description, a
' link and a thumbnail, open the link, cache the thumbnail and write the text back to Sponsor,
' while slot 0 only opens the base site. The sponsorUrl_ fields are shared by the loading code,
' the refresh code and the picture box click handlers, which open a tile's link through
' OpenSponsorUrl.
Imports System.Data.OleDb

Imports System.Net
Imports System.IO

''' <summary>
''' Holds no state beyond the eighteen link fields and the designer controls. Each data method gets
''' its own connection from GetConnection and closes it before returning, so no connection stays
''' open between calls.
''' </summary>
Public Class frmMainMenu

    ''' <summary>
    ''' One link per sponsor picture box, numbered to match pbs1 to pbs18. LoadSavedSponsors sets
    ''' them in order from the Sponsor table, GetSaveSponsorPictureWeb overwrites the one for the
    ''' fetched slot, and the matching pbsN_Click reads it. A field still Nothing makes the click do
    ''' nothing, because OpenSponsorUrl returns early on Nothing.
    ''' </summary>
    Private sponsorUrl_1 As String
    Private sponsorUrl_2 As String
    Private sponsorUrl_3 As String
    Private sponsorUrl_4 As String
    Private sponsorUrl_5 As String
    Private sponsorUrl_6 As String
    Private sponsorUrl_7 As String
    Private sponsorUrl_8 As String
    Private sponsorUrl_9 As String
    Private sponsorUrl_10 As String
    Private sponsorUrl_11 As String
    Private sponsorUrl_12 As String
    Private sponsorUrl_13 As String
    Private sponsorUrl_14 As String
    Private sponsorUrl_15 As String
    Private sponsorUrl_16 As String
    Private sponsorUrl_17 As String
    Private sponsorUrl_18 As String

#Region "Sub and Functions"
    ''' <summary>
    ''' Builds a connection to the password-protected Jet database file db.kdb in the application
    ''' folder, but does not open it. Callers that only use Fill may leave it closed, since a data
    ''' adapter opens and closes a closed connection itself. Callers that run ExecuteNonQuery must
    ''' call Open first.
    ''' </summary>
    Private Function GetConnection() As OleDbConnection
        Dim strConnectionPath As String

        ' Starts from the folder of the running executable; a trailing \bin is then removed, so a
        ' run from a bin subfolder looks in its parent folder.
        strConnectionPath = Application.ExecutablePath
        strConnectionPath = Path.GetDirectoryName(strConnectionPath)

        If strConnectionPath.EndsWith("\bin") Then
            ' The length 4 is the length of "\bin". For example, C:\QUATELIX\bin becomes C:\QUATELIX.
            strConnectionPath = strConnectionPath.Substring(0, Len(strConnectionPath) - 4)
        End If

        ' The file name is joined with a forward slash, which Windows path handling accepts as a
        ' separator, so a folder C:\APP gives C:\APP/db.kdb.
        Return New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & _
                                "Data Source=" + strConnectionPath + "/db.kdb;" & _
                                "Jet OLEDB:Database Password=YOUR_DB_PASSWORD")

    End Function

    ''' <summary>
    ''' Reads the whole UserT table and shows its first row in three labels: column 1 as the user,
    ''' column 2 as the ID, and column 3 as the balance text that frmMainMenu_Load later parses as
    ''' the launch counter. It runs on load and again after the user form closes, so edits show
    ''' without reopening the menu. When the table has no rows, the labels keep their previous text.
    ''' </summary>
    Private Function LoadData()

        Dim objCN As OleDbConnection = GetConnection()
        Dim objDAUserinfo As OleDbDataAdapter
        Dim DSUserInfo As New DataSet
        Dim UserTable As DataTable
        Dim strtableName As String = "UserT"
        Dim strSQLString As String = "SELECT * FROM " & strtableName

        Try
            ' The adapter is built in its own Try, so an error creating it and an error while
            ' filling it are reported with different messages.
            objDAUserinfo = New OleDbDataAdapter(strSQLString, objCN)
            Try

                ' Fill opens the closed connection, runs the SELECT and closes the connection
                ' again, which is why no Open call appears in this method.
                objDAUserinfo.Fill(DSUserInfo, strtableName)
                ' Tables(0) is the only table in this new DataSet, the one just filled under the
                ' name UserT.
                UserTable = DSUserInfo.Tables(0)

                If UserTable.Rows.Count <> 0 Then

                    ' CStr throws on a DBNull cell; that lands in the inner Catch and leaves the
                    ' labels after it unchanged.
                    lblUser.Text = CStr(UserTable.Rows(0).Item(1))
                    lblID.Text = CStr(UserTable.Rows(0).Item(2))
                    lblBalance.Text = CStr(UserTable.Rows(0).Item(3))

                End If

            Catch ex As Exception
                MessageBox.Show("Exception: LoadData.", "Error!", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
            Finally
                ' The adapter is disposed whether Fill succeeded or not; the connection is
                ' released after both Try blocks.
                objDAUserinfo.Dispose()

            End Try

        Catch ex As Exception
            MessageBox.Show("Exception: LoadData (Adapter).", "Error!", _
                                   MessageBoxButtons.OK, _
                                   MessageBoxIcon.Error)

        End Try
        ' Close has no effect when Fill has already closed the connection; Dispose then frees it.
        objCN.Close()
        objCN.Dispose()
    End Function

    ''' <summary>
    ''' Probes the sponsor site with one request and returns True only when a response arrives.
    ''' GetResponse throws for timeouts, failed name lookups and HTTP error statuses alike, and each
    ''' of these returns False, so a server that answers with an error status counts as unreachable.
    ''' frmMainMenu_Load calls this before any download, so an offline start uses only the cached
    ''' sponsors.
    ''' </summary>
    Private Function IsConnectionAvailable() As Boolean
        Dim objUrl As New System.Uri("http://sponsors.example/")

        Dim objWebReq As System.Net.WebRequest
        objWebReq = System.Net.WebRequest.Create(objUrl)
        Dim objResp As System.Net.WebResponse

        Try
            ' Closing the response frees the underlying connection. Only the fact that a response
            ' came back matters here, not its content.
            objResp = objWebReq.GetResponse
            objResp.Close()
            objWebReq = Nothing

            Return True

        Catch
            objResp = Nothing
            objWebReq = Nothing
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Refreshes one sponsor slot from the web, chosen by KAJIopened. Slot 0 only opens the base
    ''' site. Slots 1 to 18 download a description and a link, load the thumbnail into the matching
    ''' picture box, cache it under spon in the application folder, open the link, store the
    ''' description and link in the Sponsor row with the same SponID, and set the tooltip. Any other
    ''' value runs no branch. Any failure inside the Try, whether network, disk or database, ends
    ''' the slot at that step and shows one generic message.
    ''' </summary>
    Private Function GetSaveSponsorPictureWeb(ByVal KAJIopened As Integer)

        Dim strPath As String
        Dim strtxtDescriptionPath, strtxtUrlPath, strThumbImagePath As String

        ' Uses the same folder rule as GetConnection: the executable's folder with a trailing \bin
        ' removed. Thumbnails are written below it.
        strPath = Application.ExecutablePath
        strPath = Path.GetDirectoryName(strPath)

        If strPath.EndsWith("\bin") Then
            strPath = strPath.Substring(0, Len(strPath) - 4)
        End If

        Dim objCN As OleDbConnection = GetConnection()
        ' The adapter only holds the UPDATE command in InsertCommand; it never fills or updates a
        ' DataSet here.
        Dim objDASponsorUrl As New OleDbDataAdapter
        Dim DsSponsorUrl As New DataSet
        Dim strtableName As String = "Sponsor"

        Dim strSponsorDescription As String
        Dim strSponsorUrl As String = ""


        ' Every download address is built under this fixed folder name on the sponsor site.
        Dim strID As String = "001campus"

        ' For slot 3 the three base paths end up as desc/s3desc.txt, url/s3url.txt and
        ' thumbs/s3_thumb.jpg. The thumbnail is saved as spon/sponsor3_thumb.jpg and the row
        ' updated is SponID = 3.
        strtxtDescriptionPath = "http://sponsors.example/spon/" & strID & "/desc/"
        ' Each branch appends its own file name to these three bases. Only one branch runs per
        ' call, so appending to strtxtDescriptionPath in place never stacks two names.
        strtxtUrlPath = "http://sponsors.example/spon/" & strID & "/url/"
        strThumbImagePath = "http://sponsors.example/spon/" & strID & "/thumbs/"

        Try
            ' DownloadString returns a file's whole content as text, including any trailing line
            ' break.
            Dim ObjWC As New WebClient()
            ' The connection is opened explicitly because ExecuteNonQuery, unlike Fill, needs an
            ' open connection. If Open fails, the Catch runs before the notice and any download,
            ' so nothing is shown, saved or launched.
            objCN.Open()

            ' The notice appears before the slot is checked and blocks until the user dismisses
            ' it, so the download and the browser launch happen only after OK is pressed.
            MessageBox.Show("Please take a moment to view our sponsor's website or ad. " & _
                            "Your kind support will help preserve QUATELIX as a free software. " & _
                            "Thank you." _
                            , "A kind request from the QUATELIX development team" _
                            , MessageBoxButtons.OK _
                            , MessageBoxIcon.Information)
            ' selectMode is the fixed value no, so each If selectMode = YES test below is false
            ' and the numbered message boxes are not shown.
            Dim selectMode As String = "no"
            Dim sql As String = ""


            ' frmMainMenu_Load passes 0 after the stored counter reaches 19, so the cycle restarts
            ' here before slot 1.
            If KAJIopened = 0 Then
                If selectMode = "YES" Then
                    MessageBox.Show("Sponsor 0")
                End If

                ' Slot 0 goes straight to Process.Start (xdg-open on Unix, as in OpenSponsorUrl) and
                ' skips the http/https check in OpenSponsorUrl. Nothing is cached for this slot.
                If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", "http://sponsors.example/") Else Process.Start("http://sponsors.example/")

            End If

            ' Slot 1 sets the pattern that the other seventeen numbered branches repeat, each with
            ' its own file numbers, picture box, field and SponID.
            If KAJIopened = 1 Then
                If selectMode = "YES" Then
                    MessageBox.Show("Sponsor 1")
                End If
                Dim straTextLines As String

                ' The steps run in order, and a throw skips the rest. A failed description or link
                ' download leaves the picture box, cache file, link field and row untouched.
                strtxtDescriptionPath = strtxtDescriptionPath & "s1desc.txt"
                straTextLines = ObjWC.DownloadString(strtxtDescriptionPath)

                ' Apostrophes and double quotes in the description become the look-alike
                ' characters ʹ and ʺ, so the stored and displayed text contains neither quote
                ' character. For example, It's "new" is stored as Itʹs ʺnewʺ.
                strSponsorDescription = straTextLines.Replace("'", "ʹ")
                strSponsorDescription = strSponsorDescription.Replace("""", "ʺ")
                ' The link text is stored as downloaded. OpenSponsorUrl trims it only when
                ' opening, so a trailing line break from the file stays in SUrl and in
                ' sponsorUrl_1.
                strSponsorUrl = ObjWC.DownloadString(strtxtUrlPath & "s1url.txt")

                ' PictureBox.Load fetches the image from the address synchronously and replaces
                ' the thumbnail that LoadSavedSponsors put there.
                pbs1.Load(strThumbImagePath & "s1_thumb.jpg")

                ' The image is re-encoded as JPEG into spon/sponsor1_thumb.jpg, the file
                ' LoadSavedSponsors reads on later and offline starts. The spon folder must
                ' already exist because Save does not create it; a failure here skips the launch
                ' and the database write.
                pbs1.Image.Save(strPath & "/spon/sponsor1_thumb.jpg", Imaging.ImageFormat.Jpeg)

                ' The field is set before the launch, so a later click on pbs1 opens the same link
                ' even if the database write below fails.
                sponsorUrl_1 = strSponsorUrl
                ' The link opens before the row is updated. If the launch throws, the Catch skips
                ' the UPDATE and the tooltip, and the Sponsor row keeps its previous text.
                OpenSponsorUrl(sponsorUrl_1)

                ' OleDb binds ? placeholders by position, not by name. The two AddWithValue calls
                ' must stay in SET order: description first, link second.
                sql = "UPDATE " + strtableName + " SET SDescription = ?, SUrl = ? WHERE SponID = 1"


                objDASponsorUrl.InsertCommand = New OleDbCommand(sql, objCN)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SDescription", strSponsorDescription)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SUrl", strSponsorUrl)
                ' An UPDATE for a SponID with no row changes nothing and raises no error; the
                ' missing row only shows up later as stale text on an offline start.
                objDASponsorUrl.InsertCommand.ExecuteNonQuery()
                ' The tooltip is set last, only after the database write succeeds, and shows the
                ' same quote-replaced text that was stored.
                ToolTip1.SetToolTip(pbs1, strSponsorDescription)
            End If


            ' Slot 2 uses files s2desc.txt, s2url.txt and s2_thumb.jpg, box pbs2, field
            ' sponsorUrl_2, cache file spon/sponsor2_thumb.jpg and row SponID = 2. Its steps and
            ' their order match slot 1.
            If KAJIopened = 2 Then
                Dim straTextLines As String
                If selectMode = "YES" Then
                    MessageBox.Show("Sponsor 2")
                End If
                strtxtDescriptionPath = strtxtDescriptionPath & "s2desc.txt"
                straTextLines = ObjWC.DownloadString(strtxtDescriptionPath)

                strSponsorDescription = straTextLines.Replace("'", "ʹ")
                strSponsorDescription = strSponsorDescription.Replace("""", "ʺ")
                strSponsorUrl = ObjWC.DownloadString(strtxtUrlPath & "s2url.txt")
                pbs2.Load(strThumbImagePath & "s2_thumb.jpg")
                pbs2.Image.Save(strPath & "/spon/sponsor2_thumb.jpg", Imaging.ImageFormat.Jpeg)
                sponsorUrl_2 = strSponsorUrl
                OpenSponsorUrl(sponsorUrl_2)

                sql = "UPDATE " + strtableName + " SET SDescription = ?, SUrl = ? WHERE SponID = 2"


                objDASponsorUrl.InsertCommand = New OleDbCommand(sql, objCN)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SDescription", strSponsorDescription)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SUrl", strSponsorUrl)
                objDASponsorUrl.InsertCommand.ExecuteNonQuery()
                ToolTip1.SetToolTip(pbs2, strSponsorDescription)
            End If

            ' Slot 3 uses pbs3 and sponsorUrl_3; apart from the number, its steps and their order
            ' match slot 1.
            If KAJIopened = 3 Then
                Dim straTextLines As String
                If selectMode = "YES" Then
                    MessageBox.Show("Sponsor 3")
                End If

                strtxtDescriptionPath = strtxtDescriptionPath & "s3desc.txt"
                straTextLines = ObjWC.DownloadString(strtxtDescriptionPath)

                strSponsorDescription = straTextLines.Replace("'", "ʹ")
                strSponsorDescription = strSponsorDescription.Replace("""", "ʺ")
                strSponsorUrl = ObjWC.DownloadString(strtxtUrlPath & "s3url.txt")
                pbs3.Load(strThumbImagePath & "s3_thumb.jpg")
                pbs3.Image.Save(strPath & "/spon/sponsor3_thumb.jpg", Imaging.ImageFormat.Jpeg)
                sponsorUrl_3 = strSponsorUrl
                OpenSponsorUrl(sponsorUrl_3)

                sql = "UPDATE " + strtableName + " SET SDescription = ?, SUrl = ? WHERE SponID = 3"


                objDASponsorUrl.InsertCommand = New OleDbCommand(sql, objCN)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SDescription", strSponsorDescription)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SUrl", strSponsorUrl)
                objDASponsorUrl.InsertCommand.ExecuteNonQuery()
                ToolTip1.SetToolTip(pbs3, strSponsorDescription)
            End If

            ' Slot 4 follows slot 1 with s4 files, pbs4, sponsorUrl_4, cache file
            ' sponsor4_thumb.jpg and SponID 4. A failure at any step shows the one shared error
            ' message, which does not name the slot.
            If KAJIopened = 4 Then
                Dim straTextLines As String
                If selectMode = "YES" Then
                    MessageBox.Show("Sponsor 4")
                End If
                strtxtDescriptionPath = strtxtDescriptionPath & "s4desc.txt"
                straTextLines = ObjWC.DownloadString(strtxtDescriptionPath)

                strSponsorDescription = straTextLines.Replace("'", "ʹ")
                strSponsorDescription = strSponsorDescription.Replace("""", "ʺ")
                strSponsorUrl = ObjWC.DownloadString(strtxtUrlPath & "s4url.txt")
                pbs4.Load(strThumbImagePath & "s4_thumb.jpg")
                pbs4.Image.Save(strPath & "/spon/sponsor4_thumb.jpg", Imaging.ImageFormat.Jpeg)
                sponsorUrl_4 = strSponsorUrl
                OpenSponsorUrl(sponsorUrl_4)

                sql = "UPDATE " + strtableName + " SET SDescription = ?, SUrl = ? WHERE SponID = 4"


                objDASponsorUrl.InsertCommand = New OleDbCommand(sql, objCN)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SDescription", strSponsorDescription)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SUrl", strSponsorUrl)
                objDASponsorUrl.InsertCommand.ExecuteNonQuery()
                ToolTip1.SetToolTip(pbs4, strSponsorDescription)
            End If

            ' Slot 5 runs when the stored counter is 5. Afterwards frmMainMenu_Load stores 6
            ' whether or not this branch succeeded.
            If KAJIopened = 5 Then
                Dim straTextLines As String
                If selectMode = "YES" Then
                    MessageBox.Show("Sponsor 5")
                End If
                strtxtDescriptionPath = strtxtDescriptionPath & "s5desc.txt"
                straTextLines = ObjWC.DownloadString(strtxtDescriptionPath)

                strSponsorDescription = straTextLines.Replace("'", "ʹ")
                strSponsorDescription = strSponsorDescription.Replace("""", "ʺ")
                strSponsorUrl = ObjWC.DownloadString(strtxtUrlPath & "s5url.txt")
                pbs5.Load(strThumbImagePath & "s5_thumb.jpg")
                pbs5.Image.Save(strPath & "/spon/sponsor5_thumb.jpg", Imaging.ImageFormat.Jpeg)
                sponsorUrl_5 = strSponsorUrl
                OpenSponsorUrl(sponsorUrl_5)

                sql = "UPDATE " + strtableName + " SET SDescription = ?, SUrl = ? WHERE SponID = 5"


                objDASponsorUrl.InsertCommand = New OleDbCommand(sql, objCN)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SDescription", strSponsorDescription)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SUrl", strSponsorUrl)
                objDASponsorUrl.InsertCommand.ExecuteNonQuery()
                ToolTip1.SetToolTip(pbs5, strSponsorDescription)
            End If

            ' Slot 6 writes sponsor6_thumb.jpg, which is what pbs6 shows on the next offline
            ' start.
            If KAJIopened = 6 Then
                Dim straTextLines As String
                If selectMode = "YES" Then
                    MessageBox.Show("Sponsor 6")
                End If

                strtxtDescriptionPath = strtxtDescriptionPath & "s6desc.txt"
                straTextLines = ObjWC.DownloadString(strtxtDescriptionPath)

                strSponsorDescription = straTextLines.Replace("'", "ʹ")
                strSponsorDescription = strSponsorDescription.Replace("""", "ʺ")
                strSponsorUrl = ObjWC.DownloadString(strtxtUrlPath & "s6url.txt")
                pbs6.Load(strThumbImagePath & "s6_thumb.jpg")
                pbs6.Image.Save(strPath & "/spon/sponsor6_thumb.jpg", Imaging.ImageFormat.Jpeg)
                sponsorUrl_6 = strSponsorUrl
                OpenSponsorUrl(sponsorUrl_6)

                sql = "UPDATE " + strtableName + " SET SDescription = ?, SUrl = ? WHERE SponID = 6"


                objDASponsorUrl.InsertCommand = New OleDbCommand(sql, objCN)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SDescription", strSponsorDescription)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SUrl", strSponsorUrl)
                objDASponsorUrl.InsertCommand.ExecuteNonQuery()
                ToolTip1.SetToolTip(pbs6, strSponsorDescription)
            End If

            ' Slot 7 shows the fresh web thumbnail in pbs7 at once; the saved copy is only read
            ' back on later starts.
            If KAJIopened = 7 Then
                Dim straTextLines As String
                If selectMode = "YES" Then
                    MessageBox.Show("Sponsor 7")
                End If

                strtxtDescriptionPath = strtxtDescriptionPath & "s7desc.txt"
                straTextLines = ObjWC.DownloadString(strtxtDescriptionPath)

                strSponsorDescription = straTextLines.Replace("'", "ʹ")
                strSponsorDescription = strSponsorDescription.Replace("""", "ʺ")
                strSponsorUrl = ObjWC.DownloadString(strtxtUrlPath & "s7url.txt")
                pbs7.Load(strThumbImagePath & "s7_thumb.jpg")
                pbs7.Image.Save(strPath & "/spon/sponsor7_thumb.jpg", Imaging.ImageFormat.Jpeg)
                sponsorUrl_7 = strSponsorUrl
                OpenSponsorUrl(sponsorUrl_7)

                sql = "UPDATE " + strtableName + " SET SDescription = ?, SUrl = ? WHERE SponID = 7"


                objDASponsorUrl.InsertCommand = New OleDbCommand(sql, objCN)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SDescription", strSponsorDescription)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SUrl", strSponsorUrl)
                objDASponsorUrl.InsertCommand.ExecuteNonQuery()
                ToolTip1.SetToolTip(pbs7, strSponsorDescription)
            End If

            ' Slot 8 follows slot 1 with s8 files, pbs8, sponsorUrl_8 and SponID 8. Its
            ' description becomes the tooltip only after the row update succeeds.
            If KAJIopened = 8 Then
                Dim straTextLines As String
                If selectMode = "YES" Then
                    MessageBox.Show("Sponsor 8")
                End If
                strtxtDescriptionPath = strtxtDescriptionPath & "s8desc.txt"
                straTextLines = ObjWC.DownloadString(strtxtDescriptionPath)

                strSponsorDescription = straTextLines.Replace("'", "ʹ")
                strSponsorDescription = strSponsorDescription.Replace("""", "ʺ")
                strSponsorUrl = ObjWC.DownloadString(strtxtUrlPath & "s8url.txt")
                pbs8.Load(strThumbImagePath & "s8_thumb.jpg")
                pbs8.Image.Save(strPath & "/spon/sponsor8_thumb.jpg", Imaging.ImageFormat.Jpeg)
                sponsorUrl_8 = strSponsorUrl
                OpenSponsorUrl(sponsorUrl_8)

                sql = "UPDATE " + strtableName + " SET SDescription = ?, SUrl = ? WHERE SponID = 8"


                objDASponsorUrl.InsertCommand = New OleDbCommand(sql, objCN)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SDescription", strSponsorDescription)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SUrl", strSponsorUrl)
                objDASponsorUrl.InsertCommand.ExecuteNonQuery()
                ToolTip1.SetToolTip(pbs8, strSponsorDescription)
            End If

            ' Slot 9 updates SponID 9, which LoadSavedSponsors expects at row index 8 of the
            ' Sponsor table.
            If KAJIopened = 9 Then
                Dim straTextLines As String
                If selectMode = "YES" Then
                    MessageBox.Show("Sponsor 9")
                End If
                strtxtDescriptionPath = strtxtDescriptionPath & "s9desc.txt"
                straTextLines = ObjWC.DownloadString(strtxtDescriptionPath)

                strSponsorDescription = straTextLines.Replace("'", "ʹ")
                strSponsorDescription = strSponsorDescription.Replace("""", "ʺ")
                strSponsorUrl = ObjWC.DownloadString(strtxtUrlPath & "s9url.txt")
                pbs9.Load(strThumbImagePath & "s9_thumb.jpg")
                pbs9.Image.Save(strPath & "/spon/sponsor9_thumb.jpg", Imaging.ImageFormat.Jpeg)
                sponsorUrl_9 = strSponsorUrl
                OpenSponsorUrl(sponsorUrl_9)

                sql = "UPDATE " + strtableName + " SET SDescription = ?, SUrl = ? WHERE SponID = 9"


                objDASponsorUrl.InsertCommand = New OleDbCommand(sql, objCN)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SDescription", strSponsorDescription)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SUrl", strSponsorUrl)
                objDASponsorUrl.InsertCommand.ExecuteNonQuery()
                ToolTip1.SetToolTip(pbs9, strSponsorDescription)
            End If

            ' Two-digit slot numbers are appended without padding, giving s10desc.txt, s10url.txt,
            ' s10_thumb.jpg and sponsor10_thumb.jpg.
            If KAJIopened = 10 Then
                Dim straTextLines As String
                If selectMode = "YES" Then
                    MessageBox.Show("Sponsor 10")
                End If
                strtxtDescriptionPath = strtxtDescriptionPath & "s10desc.txt"
                straTextLines = ObjWC.DownloadString(strtxtDescriptionPath)

                strSponsorDescription = straTextLines.Replace("'", "ʹ")
                strSponsorDescription = strSponsorDescription.Replace("""", "ʺ")
                strSponsorUrl = ObjWC.DownloadString(strtxtUrlPath & "s10url.txt")
                pbs10.Load(strThumbImagePath & "s10_thumb.jpg")
                pbs10.Image.Save(strPath & "/spon/sponsor10_thumb.jpg", Imaging.ImageFormat.Jpeg)
                sponsorUrl_10 = strSponsorUrl
                OpenSponsorUrl(sponsorUrl_10)

                sql = "UPDATE " + strtableName + " SET SDescription = ?, SUrl = ? WHERE SponID = 10"

                objDASponsorUrl.InsertCommand = New OleDbCommand(sql, objCN)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SDescription", strSponsorDescription)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SUrl", strSponsorUrl)
                objDASponsorUrl.InsertCommand.ExecuteNonQuery()
                ToolTip1.SetToolTip(pbs10, strSponsorDescription)
            End If

            ' Slot 11 follows slot 1 with s11 files, pbs11, sponsorUrl_11, cache file
            ' sponsor11_thumb.jpg and SponID 11.
            If KAJIopened = 11 Then
                Dim straTextLines As String
                If selectMode = "YES" Then
                    MessageBox.Show("Sponsor 11")
                End If
                strtxtDescriptionPath = strtxtDescriptionPath & "s11desc.txt"
                straTextLines = ObjWC.DownloadString(strtxtDescriptionPath)

                strSponsorDescription = straTextLines.Replace("'", "ʹ")
                strSponsorDescription = strSponsorDescription.Replace("""", "ʺ")
                strSponsorUrl = ObjWC.DownloadString(strtxtUrlPath & "s11url.txt")
                pbs11.Load(strThumbImagePath & "s11_thumb.jpg")
                pbs11.Image.Save(strPath & "/spon/sponsor11_thumb.jpg", Imaging.ImageFormat.Jpeg)

                sponsorUrl_11 = strSponsorUrl
                OpenSponsorUrl(sponsorUrl_11)

                sql = "UPDATE " + strtableName + " SET SDescription = ?, SUrl = ? WHERE SponID = 11"


                objDASponsorUrl.InsertCommand = New OleDbCommand(sql, objCN)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SDescription", strSponsorDescription)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SUrl", strSponsorUrl)
                objDASponsorUrl.InsertCommand.ExecuteNonQuery()
                ToolTip1.SetToolTip(pbs11, strSponsorDescription)
            End If

            ' Slot 12 declares its own straTextLines like the other branches, so no text carries
            ' over from another slot.
            If KAJIopened = 12 Then
                Dim straTextLines As String
                If selectMode = "YES" Then
                    MessageBox.Show("Sponsor 12")
                End If
                strtxtDescriptionPath = strtxtDescriptionPath & "s12desc.txt"
                straTextLines = ObjWC.DownloadString(strtxtDescriptionPath)

                strSponsorDescription = straTextLines.Replace("'", "ʹ")
                strSponsorDescription = strSponsorDescription.Replace("""", "ʺ")
                strSponsorUrl = ObjWC.DownloadString(strtxtUrlPath & "s12url.txt")
                pbs12.Load(strThumbImagePath & "s12_thumb.jpg")
                pbs12.Image.Save(strPath & "/spon/sponsor12_thumb.jpg", Imaging.ImageFormat.Jpeg)
                sponsorUrl_12 = strSponsorUrl
                OpenSponsorUrl(sponsorUrl_12)

                sql = "UPDATE " + strtableName + " SET SDescription = ?, SUrl = ? WHERE SponID = 12"


                objDASponsorUrl.InsertCommand = New OleDbCommand(sql, objCN)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SDescription", strSponsorDescription)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SUrl", strSponsorUrl)
                objDASponsorUrl.InsertCommand.ExecuteNonQuery()
                ToolTip1.SetToolTip(pbs12, strSponsorDescription)
            End If

            ' Slot 13 follows slot 1 with s13 files, pbs13, sponsorUrl_13 and SponID 13.
            If KAJIopened = 13 Then
                Dim straTextLines As String
                If selectMode = "YES" Then
                    MessageBox.Show("Sponsor 13")
                End If
                strtxtDescriptionPath = strtxtDescriptionPath & "s13desc.txt"
                straTextLines = ObjWC.DownloadString(strtxtDescriptionPath)

                strSponsorDescription = straTextLines.Replace("'", "ʹ")
                strSponsorDescription = strSponsorDescription.Replace("""", "ʺ")
                strSponsorUrl = ObjWC.DownloadString(strtxtUrlPath & "s13url.txt")
                pbs13.Load(strThumbImagePath & "s13_thumb.jpg")
                pbs13.Image.Save(strPath & "/spon/sponsor13_thumb.jpg", Imaging.ImageFormat.Jpeg)
                sponsorUrl_13 = strSponsorUrl
                OpenSponsorUrl(sponsorUrl_13)

                sql = "UPDATE " + strtableName + " SET SDescription = ?, SUrl = ? WHERE SponID = 13"


                objDASponsorUrl.InsertCommand = New OleDbCommand(sql, objCN)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SDescription", strSponsorDescription)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SUrl", strSponsorUrl)
                objDASponsorUrl.InsertCommand.ExecuteNonQuery()
                ToolTip1.SetToolTip(pbs13, strSponsorDescription)
            End If

            ' Slot 14 follows slot 1 with s14 files, pbs14, sponsorUrl_14 and SponID 14; a failed
            ' thumbnail save here skips the launch and the row update.
            If KAJIopened = 14 Then
                Dim straTextLines As String
                If selectMode = "YES" Then
                    MessageBox.Show("Sponsor 14")
                End If
                strtxtDescriptionPath = strtxtDescriptionPath & "s14desc.txt"
                straTextLines = ObjWC.DownloadString(strtxtDescriptionPath)

                strSponsorDescription = straTextLines.Replace("'", "ʹ")
                strSponsorDescription = strSponsorDescription.Replace("""", "ʺ")
                strSponsorUrl = ObjWC.DownloadString(strtxtUrlPath & "s14url.txt")
                pbs14.Load(strThumbImagePath & "s14_thumb.jpg")
                pbs14.Image.Save(strPath & "/spon/sponsor14_thumb.jpg", Imaging.ImageFormat.Jpeg)
                sponsorUrl_14 = strSponsorUrl
                OpenSponsorUrl(sponsorUrl_14)

                sql = "UPDATE " + strtableName + " SET SDescription = ?, SUrl = ? WHERE SponID = 14"


                objDASponsorUrl.InsertCommand = New OleDbCommand(sql, objCN)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SDescription", strSponsorDescription)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SUrl", strSponsorUrl)
                objDASponsorUrl.InsertCommand.ExecuteNonQuery()
                ToolTip1.SetToolTip(pbs14, strSponsorDescription)
            End If

            ' Slot 15 follows slot 1 with s15 files, pbs15, sponsorUrl_15 and SponID 15.
            If KAJIopened = 15 Then
                Dim straTextLines As String
                If selectMode = "YES" Then
                    MessageBox.Show("Sponsor 15")
                End If
                strtxtDescriptionPath = strtxtDescriptionPath & "s15desc.txt"
                straTextLines = ObjWC.DownloadString(strtxtDescriptionPath)

                strSponsorDescription = straTextLines.Replace("'", "ʹ")
                strSponsorDescription = strSponsorDescription.Replace("""", "ʺ")
                strSponsorUrl = ObjWC.DownloadString(strtxtUrlPath & "s15url.txt")
                pbs15.Load(strThumbImagePath & "s15_thumb.jpg")
                pbs15.Image.Save(strPath & "/spon/sponsor15_thumb.jpg", Imaging.ImageFormat.Jpeg)
                sponsorUrl_15 = strSponsorUrl
                OpenSponsorUrl(sponsorUrl_15)


                sql = "UPDATE " + strtableName + " SET SDescription = ?, SUrl = ? WHERE SponID = 15"


                objDASponsorUrl.InsertCommand = New OleDbCommand(sql, objCN)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SDescription", strSponsorDescription)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SUrl", strSponsorUrl)
                objDASponsorUrl.InsertCommand.ExecuteNonQuery()
                ToolTip1.SetToolTip(pbs15, strSponsorDescription)
            End If

            ' Slot 16 follows slot 1 with s16 files, pbs16, sponsorUrl_16 and SponID 16.
            If KAJIopened = 16 Then
                Dim straTextLines As String
                If selectMode = "YES" Then
                    MessageBox.Show("Sponsor 16")
                End If
                strtxtDescriptionPath = strtxtDescriptionPath & "s16desc.txt"
                straTextLines = ObjWC.DownloadString(strtxtDescriptionPath)

                strSponsorDescription = straTextLines.Replace("'", "ʹ")
                strSponsorDescription = strSponsorDescription.Replace("""", "ʺ")
                strSponsorUrl = ObjWC.DownloadString(strtxtUrlPath & "s16url.txt")
                pbs16.Load(strThumbImagePath & "s16_thumb.jpg")
                pbs16.Image.Save(strPath & "/spon/sponsor16_thumb.jpg", Imaging.ImageFormat.Jpeg)
                sponsorUrl_16 = strSponsorUrl
                OpenSponsorUrl(sponsorUrl_16)

                sql = "UPDATE " + strtableName + " SET SDescription = ?, SUrl = ? WHERE SponID = 16"


                objDASponsorUrl.InsertCommand = New OleDbCommand(sql, objCN)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SDescription", strSponsorDescription)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SUrl", strSponsorUrl)
                objDASponsorUrl.InsertCommand.ExecuteNonQuery()
                ToolTip1.SetToolTip(pbs16, strSponsorDescription)
            End If

            ' After slot 17 the stored counter becomes 18, so the next online start fetches slot
            ' 18.
            If KAJIopened = 17 Then
                Dim straTextLines As String
                If selectMode = "YES" Then
                    MessageBox.Show("Sponsor 17")
                End If
                strtxtDescriptionPath = strtxtDescriptionPath & "s17desc.txt"
                straTextLines = ObjWC.DownloadString(strtxtDescriptionPath)

                strSponsorDescription = straTextLines.Replace("'", "ʹ")
                strSponsorDescription = strSponsorDescription.Replace("""", "ʺ")
                strSponsorUrl = ObjWC.DownloadString(strtxtUrlPath & "s17url.txt")
                pbs17.Load(strThumbImagePath & "s17_thumb.jpg")
                pbs17.Image.Save(strPath & "/spon/sponsor17_thumb.jpg", Imaging.ImageFormat.Jpeg)
                sponsorUrl_17 = strSponsorUrl
                OpenSponsorUrl(sponsorUrl_17)

                sql = "UPDATE " + strtableName + " SET SDescription = ?, SUrl = ? WHERE SponID = 17"


                objDASponsorUrl.InsertCommand = New OleDbCommand(sql, objCN)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SDescription", strSponsorDescription)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SUrl", strSponsorUrl)
                objDASponsorUrl.InsertCommand.ExecuteNonQuery()
                ToolTip1.SetToolTip(pbs17, strSponsorDescription)
            End If

            ' Slot 18 is the last numbered slot. After it the stored counter becomes 19, and the
            ' next online start wraps to slot 0.
            If KAJIopened = 18 Then
                Dim straTextLines As String
                If selectMode = "YES" Then
                    MessageBox.Show("Sponsor 18")
                End If

                strtxtDescriptionPath = strtxtDescriptionPath & "s18desc.txt"
                straTextLines = ObjWC.DownloadString(strtxtDescriptionPath)

                strSponsorDescription = straTextLines.Replace("'", "ʹ")
                strSponsorDescription = strSponsorDescription.Replace("""", "ʺ")
                strSponsorUrl = ObjWC.DownloadString(strtxtUrlPath & "s18url.txt")
                pbs18.Load(strThumbImagePath & "s18_thumb.jpg")
                pbs18.Image.Save(strPath & "/spon/sponsor18_thumb.jpg", Imaging.ImageFormat.Jpeg)
                sponsorUrl_18 = strSponsorUrl
                OpenSponsorUrl(sponsorUrl_18)

                sql = "UPDATE " + strtableName + " SET SDescription = ?, SUrl = ? WHERE SponID = 18"


                objDASponsorUrl.InsertCommand = New OleDbCommand(sql, objCN)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SDescription", strSponsorDescription)
                objDASponsorUrl.InsertCommand.Parameters.AddWithValue("@SUrl", strSponsorUrl)
                objDASponsorUrl.InsertCommand.ExecuteNonQuery()
                ToolTip1.SetToolTip(pbs18, strSponsorDescription)
            End If
        Catch ex As Exception
            ' One message covers every failure in this method. The exception text is not shown,
            ' and the slot's remaining steps are skipped.
            MessageBox.Show("GetSaveSponsorPictureWeb(): Database access failed or ie.timeout")
        End Try

        ' These run after the Try whether or not it succeeded, releasing the adapter with its
        ' command and closing the connection opened above.
        objDASponsorUrl.Dispose()
        objCN.Close()
        objCN.Dispose()
    End Function

    ''' <summary>
    ''' Restores all eighteen slots from the Sponsor table and the cached thumbnails, without
    ''' network access. Rows are taken by position: row 0 fills slot 1 and row 17 fills slot 18,
    ''' with column 1 as the tooltip text and column 2 as the link, so the table needs at least
    ''' eighteen rows in that order. Slots are filled one after another, and the first failure (a
    ''' missing row, a DBNull cell or a missing thumbnail file) stops the rest, leaving later slots
    ''' with their earlier contents.
    ''' </summary>
    Private Function LoadSavedSponsors()
        Dim strPath As String
        strPath = Application.ExecutablePath

        strPath = Path.GetDirectoryName(strPath)

        If strPath.EndsWith("\bin") Then
            strPath = strPath.Substring(0, Len(strPath) - 4)
        End If

        Dim objCN As OleDbConnection = GetConnection()
        Dim objDASponsorUrl As New OleDbDataAdapter
        Dim DsSponsorUrl As New DataSet
        Dim strtableName As String = "Sponsor"
        Dim strDescription1, strDescription2, strDescription3, strDescription4, strDescription5 As String
        Dim strDescription6, strDescription7, strDescription8, strDescription9, strDescription10 As String
        Dim strDescription11, strDescription12, strDescription13, strDescription14 As String
        Dim strDescription15, strDescription16, strDescription17, strDescription18 As String
        Dim table As DataTable

        Try
            Dim selectSponsor As String = ""
            selectSponsor = "SELECT * FROM " + strtableName

            ' Fill opens and closes the connection itself, so this read needs no Open call, unlike
            ' the write methods.
            objDASponsorUrl = New OleDbDataAdapter(selectSponsor, objCN)
            objDASponsorUrl.Fill(DsSponsorUrl, strtableName)
            table = DsSponsorUrl.Tables(0)
            strDescription1 = CStr(table.Rows(0).Item(1))
            ' The link and tooltip are set before the thumbnail loads, so a slot whose cached
            ' image is missing still has a working click.
            sponsorUrl_1 = CStr(table.Rows(0).Item(2))
            ToolTip1.SetToolTip(pbs1, strDescription1)
            ' This reads the file GetSaveSponsorPictureWeb saved for slot 1; until that slot has
            ' been fetched once, the file exists only if it was already present.
            pbs1.Load(strPath & "/spon/sponsor1_thumb.jpg")

            strDescription2 = CStr(table.Rows(1).Item(1))
            sponsorUrl_2 = CStr(table.Rows(1).Item(2))
            ToolTip1.SetToolTip(pbs2, strDescription2)
            pbs2.Load(strPath & "/spon/sponsor2_thumb.jpg")

            strDescription3 = CStr(table.Rows(2).Item(1))
            sponsorUrl_3 = CStr(table.Rows(2).Item(2))
            ToolTip1.SetToolTip(pbs3, strDescription3)
            pbs3.Load(strPath & "/spon/sponsor3_thumb.jpg")

            strDescription4 = CStr(table.Rows(3).Item(1))
            sponsorUrl_4 = CStr(table.Rows(3).Item(2))
            ToolTip1.SetToolTip(pbs4, strDescription4)
            pbs4.Load(strPath & "/spon/sponsor4_thumb.jpg")

            strDescription5 = CStr(table.Rows(4).Item(1))
            sponsorUrl_5 = CStr(table.Rows(4).Item(2))
            ToolTip1.SetToolTip(pbs5, strDescription5)
            pbs5.Load(strPath & "/spon/sponsor5_thumb.jpg")


            strDescription6 = CStr(table.Rows(5).Item(1))
            sponsorUrl_6 = CStr(table.Rows(5).Item(2))
            ToolTip1.SetToolTip(pbs6, strDescription6)
            pbs6.Load(strPath & "/spon/sponsor6_thumb.jpg")

            strDescription7 = CStr(table.Rows(6).Item(1))
            sponsorUrl_7 = CStr(table.Rows(6).Item(2))
            ToolTip1.SetToolTip(pbs7, strDescription7)
            pbs7.Load(strPath & "/spon/sponsor7_thumb.jpg")

            strDescription8 = CStr(table.Rows(7).Item(1))
            sponsorUrl_8 = CStr(table.Rows(7).Item(2))
            ToolTip1.SetToolTip(pbs8, strDescription8)
            pbs8.Load(strPath & "/spon/sponsor8_thumb.jpg")

            strDescription9 = CStr(table.Rows(8).Item(1))
            sponsorUrl_9 = CStr(table.Rows(8).Item(2))
            ToolTip1.SetToolTip(pbs9, strDescription9)
            pbs9.Load(strPath & "/spon/sponsor9_thumb.jpg")

            strDescription10 = CStr(table.Rows(9).Item(1))
            sponsorUrl_10 = CStr(table.Rows(9).Item(2))
            ToolTip1.SetToolTip(pbs10, strDescription10)
            pbs10.Load(strPath & "/spon/sponsor10_thumb.jpg")


            strDescription11 = CStr(table.Rows(10).Item(1))
            sponsorUrl_11 = CStr(table.Rows(10).Item(2))
            ToolTip1.SetToolTip(pbs11, strDescription11)
            pbs11.Load(strPath & "/spon/sponsor11_thumb.jpg")

            strDescription12 = CStr(table.Rows(11).Item(1))
            sponsorUrl_12 = CStr(table.Rows(11).Item(2))
            ToolTip1.SetToolTip(pbs12, strDescription12)
            pbs12.Load(strPath & "/spon/sponsor12_thumb.jpg")

            strDescription13 = CStr(table.Rows(12).Item(1))
            sponsorUrl_13 = CStr(table.Rows(12).Item(2))
            ToolTip1.SetToolTip(pbs13, strDescription13)
            pbs13.Load(strPath & "/spon/sponsor13_thumb.jpg")

            strDescription14 = CStr(table.Rows(13).Item(1))
            sponsorUrl_14 = CStr(table.Rows(13).Item(2))
            ToolTip1.SetToolTip(pbs14, strDescription14)
            pbs14.Load(strPath & "/spon/sponsor14_thumb.jpg")

            strDescription15 = CStr(table.Rows(14).Item(1))
            sponsorUrl_15 = CStr(table.Rows(14).Item(2))
            ToolTip1.SetToolTip(pbs15, strDescription15)
            pbs15.Load(strPath & "/spon/sponsor15_thumb.jpg")

            strDescription16 = CStr(table.Rows(15).Item(1))
            sponsorUrl_16 = CStr(table.Rows(15).Item(2))
            ToolTip1.SetToolTip(pbs16, strDescription16)
            pbs16.Load(strPath & "/spon/sponsor16_thumb.jpg")

            strDescription17 = CStr(table.Rows(16).Item(1))
            sponsorUrl_17 = CStr(table.Rows(16).Item(2))
            ToolTip1.SetToolTip(pbs17, strDescription17)
            pbs17.Load(strPath & "/spon/sponsor17_thumb.jpg")

            ' Row 17 is the last one read; rows beyond the eighteenth are ignored.
            strDescription18 = CStr(table.Rows(17).Item(1))
            sponsorUrl_18 = CStr(table.Rows(17).Item(2))
            ToolTip1.SetToolTip(pbs18, strDescription18)
            pbs18.Load(strPath & "/spon/sponsor18_thumb.jpg")

        Catch ex As Exception

            ' The message appears for any failure in the sequence above, after the slots before
            ' the failing one have already been filled.
            MessageBox.Show("frmMainMenu_Load-If connection not Ok")

        End Try

        ' Dispose and Close run on both paths; on this read-only path Close finds the connection
        ' already closed by Fill.
        objDASponsorUrl.Dispose()
        objCN.Close()
        objCN.Dispose()

    End Function

    ''' <summary>
    ''' Stores the next launch counter in the binLog column of the UserT row whose ID is 1. The
    ''' value is an Integer, so CStr yields plain digits and the built SQL holds a single number.
    ''' With no row whose ID is 1, the UPDATE changes nothing and raises no error.
    ''' </summary>
    Private Function UpdateQUATELIXOpened(ByVal KAJIOPENED As Integer)

        Dim objCN As OleDbConnection = GetConnection()
        Dim objDAKAJIBinLog As New OleDbDataAdapter
        Dim DsQUATELIXBinLog As New DataSet
        Dim strtableName As String = "UserT"

        Dim updateQuery As String = ""

        Try
            ' Open is required here because ExecuteNonQuery does not open the connection itself.
            objCN.Open()
            updateQuery = "UPDATE " & strtableName & " SET binLog = " & CStr(KAJIOPENED) & " WHERE ID = 1"

            objDAKAJIBinLog.InsertCommand = New OleDbCommand(updateQuery, objCN)
            objDAKAJIBinLog.InsertCommand.ExecuteNonQuery()
        Catch ex As Exception
            ' On failure the stored counter keeps its old value.
            MessageBox.Show("UpdateQUATELIXOpened()")
        End Try

        objDAKAJIBinLog.Dispose()
        objCN.Close()
        objCN.Dispose()
    End Function

    ''' <summary>
    ''' Opens a link in the default browser, but only when it parses as an absolute http or https
    ''' address after trimming. Nothing, an empty string, text without a scheme or any other scheme
    ''' returns without doing anything and without an error, so callers need no check of their own.
    ''' For example, a link file holding an http address plus a line break trims to the bare address
    ''' and opens, while a bare host name with no scheme fails the absolute parse and is ignored.
    ''' </summary>
    Private Sub OpenSponsorUrl(ByVal url As String)
        Dim target As Uri = Nothing
        If url Is Nothing Then
            Return
        End If
        ' AbsoluteUri is passed instead of the raw text, so the shell receives the parsed,
        ' normalized form of the address.
        If Uri.TryCreate(url.Trim(), UriKind.Absolute, target) AndAlso _
           (target.Scheme = Uri.UriSchemeHttp OrElse target.Scheme = Uri.UriSchemeHttps) Then
            ' Process.Start hands the address to the shell; on Unix it goes to xdg-open, since Mono's
            ' shell start throws for an address. Callers wrap this call in Try because
            ' it can throw when no program is registered for the address.
            If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", target.AbsoluteUri) Else Process.Start(target.AbsoluteUri)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Hides the menu while the question manager runs as a modal dialog owned by this form, and
    ''' shows the menu again when the dialog returns, so only one of the two windows is visible at a
    ''' time.
    ''' </summary>
    Private Sub btnQuestionManager_Click(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) _
                                         Handles btnQuestionManager.Click
        Dim fQuestion As New frmQuestionManager
        Me.Hide()
        fQuestion.ShowDialog(Me)
        ' Each closed dialog is disposed: one left to Mono's finalizer takes the program down.
        fQuestion.Dispose()
        Me.Show()
    End Sub

    ''' <summary>
    ''' Uses the same hide, modal show, dispose and show sequence as the question manager, for the
    ''' quiz options form.
    ''' </summary>
    Private Sub btnQuizManager_Click(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) _
                                     Handles btnQuizManager.Click
        Dim fQuizOption As New frmQuizOption
        Me.Hide()
        fQuizOption.ShowDialog(Me)
        fQuizOption.Dispose()
        Me.Show()
    End Sub

    ''' <summary>
    ''' Uses the same hide, modal show, dispose and show sequence, for the report options form.
    ''' </summary>
    Private Sub btnReport_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles btnReport.Click
        Dim FreportOptions As New frmReportOptions
        Me.Hide()
        FreportOptions.ShowDialog(Me)
        FreportOptions.Dispose()
        Me.Show()
    End Sub

    ''' <summary>
    ''' Runs the startup sequence. LoadData must run first, because the counter is parsed from
    ''' lblBalance, which LoadData fills. Cached sponsors are shown next, so the tiles have content
    ''' before any network work. With the site reachable, a counter from 0 to 18 picks the slot to
    ''' refresh and the counter plus one is stored; at 19 or more it wraps to slot 0 and stores 1.
    ''' For example, 5 refreshes slot 5 and stores 6, and 18 refreshes slot 18 and stores 19, so the
    ''' next start sees 19, refreshes slot 0 and stores 1.
    ''' </summary>
    Private Sub frmMainMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The title is set in code, replacing the designer text on every load.
        Text = "QUATELIX Institute 2012-1"

        LoadData()

        ' The text comes from txtInstitution on the frmInfo default instance and is read once at
        ' load time.
        lblInstitution.Text = "Licensed to:" & vbNewLine & frmInfo.txtInstitution.Text
        lblUser.TextAlign = ContentAlignment.MiddleCenter
        lblID.TextAlign = ContentAlignment.MiddleCenter

        ' CInt needs lblBalance to hold numeric text and throws for anything else, including
        ' designer text left in place when UserT has no rows.
        Dim KAJIopened As Integer = CInt(Me.lblBalance.Text)

        LoadSavedSponsors()

        ' Negative values also fall in this branch; they match no slot branch, but the counter is
        ' still incremented and stored.
        If KAJIopened < 19 Then

            If IsConnectionAvailable() Then
                ' The slot is refreshed before the counter is written. GetSaveSponsorPictureWeb
                ' catches its own errors and returns no status, so a failed refresh still advances
                ' the counter.
                GetSaveSponsorPictureWeb(KAJIopened)
                KAJIopened = KAJIopened + 1
                ' The cycle advances only when the binLog column written here is the same cell
                ' that LoadData reads into lblBalance on the next start.
                UpdateQUATELIXOpened(KAJIopened)
            Else
                ' Offline, LoadSavedSponsors runs a second time over the same cached data. The
                ' stored counter is not changed, so the same slot is tried on the next online
                ' start.
                LoadSavedSponsors()
            End If

        Else
            If IsConnectionAvailable() Then
                ' Wrapping to 0 refreshes slot 0, which only opens the base site, and stores 1, so
                ' the next start continues with slot 1.
                KAJIopened = 0
                GetSaveSponsorPictureWeb(KAJIopened)
                KAJIopened = KAJIopened + 1
                UpdateQUATELIXOpened(KAJIopened)
            Else
                LoadSavedSponsors()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The About dialog leaves the menu visible; it is modal and is disposed when closed.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim fAbout = New frmAbout
        fAbout.ShowDialog(Me)
        fAbout.Dispose()
    End Sub

    ''' <summary>
    ''' Shows the license form modally over the menu and disposes it after it closes.
    ''' </summary>
    Private Sub mnuLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLicense.Click
        Dim fLicense = New frmLicense
        fLicense.ShowDialog(Me)
        fLicense.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the help window at its start page, finding the folder the same way as GetConnection.
    ''' Unlike the other dialogs here, ShowDialog is called without an owner.
    ''' </summary>
    Private Sub mnuUsingQuatelix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUsingQuatelix.Click
        Dim fhelp = New frmHelp
        Dim strHTMLPath As String
        strHTMLPath = Application.ExecutablePath
        strHTMLPath = Path.GetDirectoryName(strHTMLPath)

        If strHTMLPath.EndsWith("\bin") Then
            strHTMLPath = strHTMLPath.Substring(0, Len(strHTMLPath) - 4)
        End If

        ' The help page is expected at help/p000.html under the same application folder used for
        ' the database.
        fhelp.wbrHelp.Navigate(strHTMLPath & "/help" & "/p000.html")
        fhelp.ShowDialog()
        fhelp.Dispose()
    End Sub

    ''' <summary>
    ''' The reminder appears before the user form opens. After the form closes, LoadData runs again
    ''' so a changed name, ID or balance text appears at once.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim frmuser As New frmUser
        MessageBox.Show("Please read the license agreement from the Help menu " & _
                        "before using this software." _
                        , "Reminder" _
                        , MessageBoxButtons.OK _
                        , MessageBoxIcon.Exclamation)
        frmuser.ShowDialog(Me)
        frmuser.Dispose()
        LoadData()
    End Sub

    ''' <summary>
    ''' Uses the same hide, modal show, dispose and show sequence as the other manager buttons.
    ''' </summary>
    Private Sub btnMakePassword_Click(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) _
                                      Handles btnMakePassword.Click
        Dim fMakePassword As New frmMakePassword
        Me.Hide()
        fMakePassword.ShowDialog(Me)
        fMakePassword.Dispose()
        Me.Show()
    End Sub

    ''' <summary>
    ''' Each click handler opens its slot's current link. OpenSponsorUrl silently ignores a Nothing
    ''' or non-web link, so the Try only reports launch failures, with a message naming the handler.
    ''' </summary>
    Private Sub pbs1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbs1.Click
        Try
            OpenSponsorUrl(sponsorUrl_1)

        Catch ex As Exception
            MessageBox.Show("pbs1_Click()")
        End Try
    End Sub

    ''' <summary>
    ''' The slot 2 link comes from LoadSavedSponsors or from the latest fetch of slot 2 in this
    ''' session.
    ''' </summary>
    Private Sub pbs2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbs2.Click
        Try
            OpenSponsorUrl(sponsorUrl_2)

        Catch ex As Exception
            MessageBox.Show("pbs2_Click()")
        End Try
    End Sub

    Private Sub pbs3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbs3.Click
        Try
            OpenSponsorUrl(sponsorUrl_3)

        Catch ex As Exception
            MessageBox.Show("pbs3_Click()")
        End Try
    End Sub

    Private Sub pbs4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbs4.Click
        Try
            OpenSponsorUrl(sponsorUrl_4)

        Catch ex As Exception
            MessageBox.Show("pbs4_Click()")
        End Try
    End Sub

    Private Sub pbs5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbs5.Click
        Try
            OpenSponsorUrl(sponsorUrl_5)

        Catch ex As Exception
            MessageBox.Show("pbs5_Click()")
        End Try
    End Sub

    Private Sub pbs6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbs6.Click
        Try
            OpenSponsorUrl(sponsorUrl_6)

        Catch ex As Exception
            MessageBox.Show("pbs6_Click()")
        End Try
    End Sub

    Private Sub pbs7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbs7.Click
        Try
            OpenSponsorUrl(sponsorUrl_7)

        Catch ex As Exception
            MessageBox.Show("pbs7_Click()")
        End Try
    End Sub

    Private Sub pbs8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbs8.Click
        Try
            OpenSponsorUrl(sponsorUrl_8)

        Catch ex As Exception
            MessageBox.Show("pbs8_Click()")
        End Try
    End Sub

    Private Sub pbs9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbs9.Click
        Try
            OpenSponsorUrl(sponsorUrl_9)

        Catch ex As Exception
            MessageBox.Show("pbs9_Click()")
        End Try
    End Sub

    ''' <summary>
    ''' The slot 10 link matches SponID 10 and row index 9 in LoadSavedSponsors.
    ''' </summary>
    Private Sub pbs10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbs10.Click
        Try
            OpenSponsorUrl(sponsorUrl_10)

        Catch ex As Exception
            MessageBox.Show("pbs10_Click()")
        End Try
    End Sub

    Private Sub pbs11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbs11.Click

        Try
            OpenSponsorUrl(sponsorUrl_11)

        Catch ex As Exception
            MessageBox.Show("pbs11_Click()")
        End Try
    End Sub

    Private Sub pbs12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbs12.Click

        Try
            OpenSponsorUrl(sponsorUrl_12)

        Catch ex As Exception
            MessageBox.Show("pbs12_Click()")
        End Try
    End Sub

    Private Sub pbs13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbs13.Click
        Try
            OpenSponsorUrl(sponsorUrl_13)

        Catch ex As Exception
            MessageBox.Show("pbs13_Click()")
        End Try
    End Sub

    Private Sub pbs14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbs14.Click

        Try
            OpenSponsorUrl(sponsorUrl_14)

        Catch ex As Exception
            MessageBox.Show("pbs14_Click()")
        End Try
    End Sub

    Private Sub pbs15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbs15.Click
        Try
            OpenSponsorUrl(sponsorUrl_15)

        Catch ex As Exception
            MessageBox.Show("pbs15_Click()")
        End Try
    End Sub

    Private Sub pbs16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbs16.Click
        Try
            OpenSponsorUrl(sponsorUrl_16)

        Catch ex As Exception
            MessageBox.Show("pbs16_Click()")
        End Try
    End Sub

    Private Sub pbs17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbs17.Click

        Try
            OpenSponsorUrl(sponsorUrl_17)

        Catch ex As Exception
            MessageBox.Show("pbs17_Click()")
        End Try
    End Sub

    ''' <summary>
    ''' pbs18 is the highest-numbered box, matching SponID 18 and row index 17 in LoadSavedSponsors.
    ''' </summary>
    Private Sub pbs18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbs18.Click

        Try
            OpenSponsorUrl(sponsorUrl_18)

        Catch ex As Exception
            MessageBox.Show("pbs18_Click()")
        End Try
    End Sub

End Class
