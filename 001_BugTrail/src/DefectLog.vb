' Keeps a defect's images in a shared in-memory table with a matching folder of image files, and
' moves defects, their images, system information and attachments between that state and a SQL
' Server or SQLite database, as dbType selects. Images are added, replaced, annotated, navigated
' and deleted through a shared current image id. saveDeffect writes them to tblDLImageDt in the
' same transaction as the defect row, and fillImages or GetImagesInDT write them back to disk.
' Lookup lists and loaded defect rows live in one shared DataSet whose named tables are cleared
' and refilled on each call. moveDefects walks the loaded defects by a one-based position and
' resets the current image to id "1".
Option Strict On
Imports System.Data.SqlClient
Imports System.IO
Imports Finisar.SQLite
Imports ImageAnnotation
''' <summary>
''' Every member is Shared, so the image table, the DataSet and the navigation fields form one state
''' for the whole process, and each call changes what every later call sees.
''' </summary>
Public Class DefectLog
    '**** to maintain image dataset and datatable wihtin the class    
    Private Shared dtImage As DataTable

    ''' <summary>
    '''   Public function responsible for clearing all the Images.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Shared Function clearImages() As Boolean
        If dtImage Is Nothing Then
            ' Nothing converts to False, so this function returns False when there is no image
            ' table.
            Return Nothing
        Else
            ' Clear removes the rows but keeps the three columns, so AddImage can reuse the table
            ' without recreating it, and getImageId starts again at 1.
            dtImage.Clear()
            Return True
        End If
    End Function

    ''' <summary>
    '''   AddImage is resposinble for adding Images
    ''' </summary>
    ''' <param name="ImagePath">Path where the Image needs to be saved</param>
    ''' <param name="NewImage">Image which needs to be saved</param>
    ''' <param name="ImageRemarks">Remarks which needs to be saved</param>
    ''' <returns>Path of the Annotated Image saved in temp folder</returns>
    ''' <remarks></remarks>
    Public Overloads Shared Function AddImage(ByVal ImagePath As String, ByVal NewImage As System.Drawing.Bitmap, ByVal ImageRemarks As String) As String
        Dim p_l_dtr_Images As DataRow
        ' A Nothing image returns Nothing and leaves the table, the folder and cImageId untouched.
        ' Otherwise the new row gets the next id, its file name is that id plus .jpg, and the
        ' image becomes the current one.
        If Not NewImage Is Nothing Then
            ' Check If the Path Exists
            If Not Directory.Exists(ImagePath) Then
                Directory.CreateDirectory(ImagePath)
            End If
            If dtImage Is Nothing Then
                createImageDataTable()
            End If
            ' getImageId reads the last row before this row is added, so the new id is one past
            ' the last stored id. Example: ids 1, 2 and 3 give 4, which is stored as the string
            ' "4" because the column is String, with the file name "4.jpg".
            p_l_dtr_Images = dtImage.NewRow()
            p_l_dtr_Images.Item(0) = getImageId()
            p_l_dtr_Images.Item(1) = p_l_dtr_Images.Item(0).ToString.Trim & ".jpg"
            ' remarks are stored as given; saving passes them as parameters
            p_l_dtr_Images.Item(2) = ImageRemarks

            ' The file name below is rebuilt from Item(0) rather than read back from Item(1), but
            ' both are built the same way, so the row and the file agree.
            dtImage.Rows.Add(p_l_dtr_Images)

            ' ImagePath is joined by plain concatenation, so it must end with a path separator.
            ' Unlike ReplaceImage, this call keeps the image's own format.
            Using fs As New FileStream(ImagePath & p_l_dtr_Images.Item(0).ToString.Trim & ".jpg", FileMode.Create)
                NewImage.Save(fs, NewImage.RawFormat)
            End Using
            ' Making the new image current lets ReplaceImage, updateImage, updateRemarks and
            ' deleteImage act on it without a separate selection step.
            cImageId = p_l_dtr_Images.Item(0).ToString
            ' Example: an ImagePath ending in "imgs\" and id 4 return that folder plus "4.jpg",
            ' which is the file just written.
            Return ImagePath & p_l_dtr_Images.Item(0).ToString.Trim & ".jpg"
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    '''   Replace Image ins responsible for overwriting an existing Image
    ''' </summary>
    ''' <param name="ImagePath">Path of the Image which needs to be overwritten</param>
    ''' <param name="NewImage">New Image which would replace the old image</param>
    ''' <param name="ImageRemarks">Remark of the image which needs to be updated</param>
    ''' <returns>Replaced Image</returns>
    ''' <remarks></remarks>
    Public Overloads Shared Function ReplaceImage(ByVal ImagePath As String, ByVal NewImage As System.Drawing.Bitmap, ByVal ImageRemarks As String) As String
        ' The table must hold at least one row, because with none this variable is still Nothing
        ' when editing starts.
        Dim p_l_dtr_Image As DataRow = Nothing
        If Not NewImage Is Nothing Then
            ' Check If the Path Exists
            If Not Directory.Exists(ImagePath) Then
                Directory.CreateDirectory(ImagePath)
            End If
            If dtImage Is Nothing Then
                createImageDataTable()
            End If
            ' Search through the rows to get the images
            For Each l_Row As DataRow In dtImage.Rows
                p_l_dtr_Image = l_Row
                ' Check if Image Id matches with the selected image
                If p_l_dtr_Image.Item(0).ToString = cImageId Then
                    Exit For
                End If
            Next
            ' Edit the Values which needs to be updated
            p_l_dtr_Image.BeginEdit()
            ' Recomputes the stored file name from the row's own id, so it is the id plus .jpg
            ' whatever the column held before.
            p_l_dtr_Image.Item(1) = p_l_dtr_Image.Item(0).ToString.Trim & ".jpg"
            ' remarks are stored as given; saving passes them as parameters
            p_l_dtr_Image.Item(2) = ImageRemarks
            p_l_dtr_Image.EndEdit()

            ' The file path uses cImageId while the returned path uses the row's id. The two are
            ' equal whenever a row matched the current id.
            Using fs As New FileStream(ImagePath & cImageId.ToString.Trim & ".jpg", FileMode.Create)
                NewImage.Save(fs, Imaging.ImageFormat.Jpeg)
            End Using
            Return ImagePath & p_l_dtr_Image.Item(0).ToString.Trim & ".jpg"
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    '''   Private Function Responsible for creating Image DataTable
    '''   This function is private
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared Sub createImageDataTable()
        ' Creates the shared table with three string columns. Other methods address them by
        ' position, so the order ImageId, ImagePath, Remarks must be kept. The names must also
        ' match the aliases in the fillImages and GetImagesInDT queries so that Fill maps into
        ' these columns.
        dtImage = New DataTable("Images")
        ' Add columns to the dataTable 
        dtImage.Columns.Add("ImageId", Type.GetType("System.String"))
        dtImage.Columns.Add("ImagePath", Type.GetType("System.String"))
        dtImage.Columns.Add("Remarks", Type.GetType("System.String"))
    End Sub

    ''' <summary>
    '''   Gets Unique Image Id for the image.
    '''   it is a private function in the class.
    ''' </summary>
    ''' <returns>Unique Image Id as Object</returns>
    ''' <remarks></remarks>
    Private Shared Function getImageId() As Object
        ' Ids come from the last row, not the largest one. Example: rows in the order 2, 5, 3 give
        ' 4. A missing or empty table starts at 1.
        If dtImage Is Nothing Then
            Return 1
        End If
        If dtImage.Rows.Count = 0 Then
            Return 1
        Else
            ' Convert.ToInt32 needs the last id to be numeric text. Ids loaded from the ImgIndex
            ' column of tblDLImageDt pass through here as well.
            Return Convert.ToInt32(dtImage.Rows(dtImage.Rows.Count - 1).Item(0)) + 1
        End If
    End Function

    ''' <summary>
    '''   Gets total number for Images for the Defect Id.
    '''   it is public shared function which returns value as string.
    ''' </summary>
    ''' <returns>Total Nmber of images as a string </returns>
    ''' <remarks></remarks>
    Public Overloads Shared Function getNoOfImages() As String
        ' The count is returned as text, and "0" covers a table that has never been created.
        If dtImage Is Nothing Then
            Return "0"
        End If
        Return dtImage.Rows.Count.ToString
    End Function

    'this function moves images in given direction 
    ''' <summary>
    '''   Moves the Image in  the Given Direction
    ''' </summary>
    ''' <param name="bType">Direction in which the Image must be moved</param>
    '''  <param name="imgPath">Image Path of the image which needs to be moved</param>
    ''' <param name="remarks">Remarks to be updated</param>
    ''' <returns>Moved Image Path</returns>
    ''' <remarks></remarks>
    Public Overloads Shared Function moveImage(ByVal bType As Byte, ByVal imgPath As String, ByRef remarks As String) As String
        ' bType 0 selects the first row, 1 the previous, 2 the next and 3 the last, by moving
        ' cImageId; any other value keeps the current image. The final loop returns imgPath plus
        ' the selected row's file name and hands that row's remarks back through the ByRef
        ' argument. Example: with ids 1, 2, 3 and current "2", bType 1 gives "1", bType 2 gives
        ' "3", and bType 2 again stays at "3".
        Dim retStr As String = ""
        Dim strMovedImgId As String
        Try
            ' A missing or empty table returns an empty string and leaves remarks as the caller
            ' passed them.
            If dtImage Is Nothing Then
                Return ""
            End If
            Dim intCnt As Integer
            If dtImage.Rows.Count > 0 Then
                If bType = 0 Then
                    cImageId = dtImage.Rows(0).Item(0).ToString
                    strMovedImgId = Byte.Parse(cImageId).ToString
                ElseIf bType = 1 Then
                    ' Skipped when the current id is already "1". Byte.Parse throws for text that
                    ' is not a number from 0 to 255, and the catch below then shows the message
                    ' and returns the empty result.
                    If Byte.Parse(cImageId) <> 1 Then
                        For intCnt = 0 To dtImage.Rows.Count - 1
                            If dtImage.Rows(intCnt).Item(0).ToString = cImageId Then
                                ' At the first row there is no previous one, so the current id is
                                ' kept.
                                If intCnt = 0 Then
                                    Exit For
                                End If
                                cImageId = dtImage.Rows(intCnt - 1).Item(0).ToString
                                Exit For
                            End If
                        Next
                    End If
                    strMovedImgId = Byte.Parse(cImageId).ToString
                ElseIf bType = 2 Then
                    For intCnt = 0 To dtImage.Rows.Count - 1
                        If dtImage.Rows(intCnt).Item(0).ToString = cImageId Then
                            ' At the last row there is no next one, so the current id is kept. If
                            ' the current id is not in the table, it stays as it is.
                            If intCnt = dtImage.Rows.Count - 1 Then
                                Exit For
                            End If
                            cImageId = dtImage.Rows(intCnt + 1).Item(0).ToString
                            Exit For
                        End If
                    Next
                    strMovedImgId = Byte.Parse(cImageId).ToString
                ElseIf bType = 3 Then
                    strMovedImgId = dtImage.Rows.Count.ToString
                    cImageId = dtImage.Rows(dtImage.Rows.Count - 1).Item(0).ToString
                End If
                ' If cImageId matches no row, retStr stays empty and remarks keep the caller's
                ' value.
                For intCnt = 0 To dtImage.Rows.Count - 1
                    If dtImage.Rows(intCnt).Item(0).ToString = cImageId Then
                        remarks = dtImage.Rows(intCnt).Item(2).ToString
                        retStr = imgPath & dtImage.Rows(intCnt).Item(1).ToString
                        Exit For
                    End If
                Next
            Else
                Return ""
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, p_Message)
        End Try
        Return retStr
    End Function

    ''' <summary>
    '''   Deletes the Image from the images folder and Deletes the row from dataTable.
    ''' </summary>
    ''' <param name="path">Path of the Images Folder</param>
    ''' <remarks></remarks>
    Public Overloads Shared Sub deleteImage(ByVal path As String)
        Dim strPath As String
        Try
            ' If dtImage is Nothing, or the file cannot be deleted, the error is shown. The file is
            ' deleted before the row, and cImageId still names the removed id afterwards.
            If dtImage.Rows.Count > 0 Then
                ' Only the first row with the current id is removed. Exit For right after RemoveAt
                ' stops the loop before it reads the shortened collection. path is joined by plain
                ' concatenation, so it must end with a separator.
                For intCnt As Integer = 0 To dtImage.Rows.Count - 1
                    If dtImage.Rows(intCnt).Item(0).ToString = cImageId.ToString Then
                        strPath = path & dtImage.Rows(intCnt).Item(1).ToString
                        System.IO.File.Delete(strPath)
                        dtImage.Rows.RemoveAt(intCnt)
                        Exit For
                    End If
                Next
            End If
            ' Incremented on every call that reaches this point, whether or not a row was removed.
            cImageDelId += 1
        Catch ex As Exception
            MessageBox.Show(ex.Message, p_Message)
        End Try
    End Sub

    ''' <summary>
    '''   Updates the remarks in the DataTable and saves the annotated Image.
    ''' </summary>
    ''' <param name="path">Path of the Image Folder</param>
    ''' <param name="remarks">Remarks to be updated in DataTable</param>
    ''' <param name="b">Image Object</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <CLSCompliant(False)> _
    Public Overloads Shared Function updateImage(ByVal path As String, ByVal remarks As String, ByVal b As ImageAnnotation.oImageAnnotate) As Integer
        ' When the id matches, remarks are always written, and they are stored as given, as in
        ' AddImage. Returns the image id once the annotated image is
        ' saved over its file. Otherwise returns 0, including when b is Nothing. Errors are
        ' swallowed.
        Dim flg As Integer = 0
        Dim strPath As String
        Try
            For intCnt As Integer = 0 To dtImage.Rows.Count - 1
                If dtImage.Rows(intCnt).Item(0).ToString = cImageId Then
                    dtImage.Rows(intCnt).Item(2) = remarks
                    If b Is Nothing Then Exit For
                    strPath = path & dtImage.Rows(intCnt).Item(1).ToString
                    ' Save the changes to the same path again after annotation
                    b.Save(strPath)
                    ' The current id text becomes the returned number. Example: cImageId "3"
                    ' returns 3, which a caller can tell apart from the 0 result because ids start
                    ' at 1.
                    flg = Convert.ToInt32(cImageId)
                    Return flg
                End If
            Next
        Catch ex As Exception

        End Try
        Return flg
    End Function

    ''' <summary>
    '''   Gets the ImageFilePath of the Images
    ''' </summary>
    ''' <param name="Path">Path of the Image</param>
    ''' <returns>Full Path of the Image</returns>
    ''' <remarks></remarks>
    Public Overloads Shared Function GetImageFilePath(ByVal Path As String) As String
        ' Returns Path plus the current image's stored file name. When no row has the current id
        ' the result is an empty string, and an error such as a missing table is shown and also
        ' yields the empty string.
        Dim strPath As String = ""
        Try
            For intCnt As Integer = 0 To dtImage.Rows.Count - 1
                If dtImage.Rows(intCnt).Item(0).ToString = cImageId Then
                    strPath = Path & dtImage.Rows(intCnt).Item(1).ToString
                    Exit For
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return strPath
    End Function

    ''' <summary>
    '''   This Function is responsible for updating Image Remarks
    ''' </summary>
    ''' <param name="remarks">Remarks which need to be updated.</param>
    ''' <returns>Updated reamrks</returns>
    ''' <remarks></remarks>
    Public Overloads Shared Function updateRemarks(ByVal remarks As String) As Object
        ' Every row with the current id gets the remarks, unlike updateImage, which stops at the
        ' first. The returned Object is the empty string set here in every case, and an error such
        ' as a missing table passes silently.
        Dim xtObj As Object = ""
        Try
            For inCnt As Integer = 0 To dtImage.Rows.Count - 1
                If dtImage.Rows(inCnt).Item(0).ToString = cImageId Then
                    dtImage.Rows(inCnt).Item(2) = remarks
                End If
            Next
        Catch ex As Exception

        End Try
        Return xtObj
    End Function

    ''' <summary>
    '''  Gets List of projects from tblprojects.
    '''  Data selected based on status of project = N
    ''' </summary>
    ''' <param name="blnRefresh">Refresh the dataset</param>
    ''' <returns>Project list as a Dataview</returns>
    ''' <remarks></remarks>
    Public Shared Function getProjects(ByVal blnRefresh As Boolean) As DataView
        ' The shared tblProjects table is cleared and refilled on every call, because Fill appends
        ' to an existing table and would otherwise repeat rows. The returned view wraps that
        ' shared table, so a later call changes the rows under any view handed out earlier.
        Dim strCn As String = sConnection.getCnString
        'New IMplementatioin
        If Convert.ToBoolean(dsDefectLog.Tables("tblProjects") Is Nothing) Then
        Else
            dsDefectLog.Tables("tblProjects").Clear()
        End If
        ' Only projects whose MyStatus is 'N' are listed. The two branches differ only in adapter
        ' type. Fill opens and closes its own connection built from the connection string.
        If dbType = db.msSql Then
            Dim sqlCmd As New SqlDataAdapter("select ProjectId, Project from tblProjects where MyStatus='N'", strCn)
            sqlCmd.Fill(dsDefectLog, "tblProjects")
            sqlCmd = Nothing
        Else
            Dim sqlCmd As New SQLiteDataAdapter("select ProjectId, Project from tblProjects where MyStatus='N'", strCn)
            sqlCmd.Fill(dsDefectLog, "tblProjects")
            sqlCmd = Nothing
        End If

        Dim dv As New DataView(dsDefectLog.Tables("tblProjects"))
        dv.Sort = "project"

        Return dv
    End Function

    ''' <summary>
    '''  Gets List of projects from tblModule.
    '''  Data selected based on status of project = N
    ''' </summary>
    ''' <param name="blnRefresh">Refresh the dataset</param>
    ''' <returns>Module list as a dataview</returns>
    ''' <remarks></remarks>
    Public Shared Function getModules(ByVal blnRefresh As Boolean) As DataView
        ' Follows the getProjects pattern for tblModule: the shared table is cleared and refilled
        ' with modules whose MyStatus is 'N'.
        Dim strCn As String = sConnection.getCnString
        'New Implementation
        If Convert.ToBoolean(dsDefectLog.Tables("tblModule") Is Nothing) Then

        Else
            dsDefectLog.Tables("tblModule").Clear()
        End If
        If dbType = db.msSql Then
            Dim sqlCmd As New SqlDataAdapter("select ModuleId, Module from tblModule where MyStatus='N'", strCn)
            sqlCmd.Fill(dsDefectLog, "tblModule")
            sqlCmd = Nothing
        Else
            Dim sqlCmd As New SQLiteDataAdapter("select ModuleId, Module from tblModule where MyStatus='N'", strCn)
            sqlCmd.Fill(dsDefectLog, "tblModule")
            sqlCmd = Nothing
        End If
        Dim dv As New DataView(dsDefectLog.Tables("tblModule"))
        ' Brackets quote the column name in the sort expression, and the view is ordered by module
        ' name.
        dv.Sort = "[Module]"

        Return dv
    End Function

    ''' <summary>
    '''  Gets List of projects from tblprogram.
    '''  Data selected based on status of project = N
    ''' </summary>
    ''' <param name="blnRefresh">Refresh the dataset</param>
    ''' <returns>Program list as a dataview</returns>
    ''' <remarks></remarks>
    Public Shared Function getPrograms(ByVal blnRefresh As Boolean) As DataView
        ' Follows the getProjects pattern for tblProgram, listing programs whose MyStatus is 'N',
        ' sorted by name.
        Dim strCn As String = sConnection.getCnString
        'New Implementation
        If Convert.ToBoolean(dsDefectLog.Tables("tblProgram") Is Nothing) Then

        Else
            dsDefectLog.Tables("tblProgram").Clear()
        End If
        If dbType = db.msSql Then
            Dim sqlCmd As New SqlDataAdapter("select ProgramId, Program from tblProgram where MyStatus='N'", strCn)
            sqlCmd.Fill(dsDefectLog, "tblProgram")
            sqlCmd = Nothing
        Else
            Dim sqlCmd As New SQLiteDataAdapter("select ProgramId, Program from tblProgram where MyStatus='N'", strCn)
            sqlCmd.Fill(dsDefectLog, "tblProgram")
            sqlCmd = Nothing
        End If
        Dim dv As New DataView(dsDefectLog.Tables("tblProgram"))
        dv.Sort = "Program"

        Return dv
    End Function

    ''' <summary>
    '''  Gets List of users from tblUserMaster.
    '''  Data selected based on status of project = N
    ''' </summary>
    ''' <param name="blnRefresh">Refresh the dataset</param>
    ''' <returns>User list as a dataview</returns>
    ''' <remarks></remarks>
    Public Shared Function getUsers(ByVal blnRefresh As Boolean) As DataView
        ' Follows the getProjects pattern for tblUserMaster, listing users whose MyStatus is 'N',
        ' sorted by UserName.
        Dim strCn As String = sConnection.getCnString
        'New Implementation
        If Convert.ToBoolean(dsDefectLog.Tables("tblUserMaster") Is Nothing) Then
        Else
            dsDefectLog.Tables("tblUserMaster").Clear()
        End If
        If dbType = db.msSql Then
            Dim sqlCmd As New SqlDataAdapter("select UserId, UserName from tblUserMaster where MyStatus='N'", strCn)
            sqlCmd.Fill(dsDefectLog, "tblUserMaster")
            sqlCmd = Nothing
        Else
            Dim sqlCmd As New SQLiteDataAdapter("select UserId, UserName from tblUserMaster where MyStatus='N'", strCn)
            sqlCmd.Fill(dsDefectLog, "tblUserMaster")
            sqlCmd = Nothing
        End If
        Dim dv As New DataView(dsDefectLog.Tables("tblUserMaster"))
        dv.Sort = "UserName"

        Return dv
    End Function

    ''' <summary>
    '''  Gets List of contacts from tblContact.
    '''  Data selected based on status of project = N
    ''' </summary>
    ''' <param name="blnRefresh">Refresh the dataset</param>
    ''' <returns>list of contacts as a dataview</returns>
    ''' <remarks></remarks>
    Public Shared Function getContacts(ByVal blnRefresh As Boolean) As DataView
        ' Follows the getProjects pattern for tblContacts, which is both the database table and
        ' the DataSet table name.
        Dim strCn As String = sConnection.getCnString
        'New Implementation
        If Convert.ToBoolean(dsDefectLog.Tables("tblContacts") Is Nothing) Then

        Else
            dsDefectLog.Tables("tblContacts").Clear()
        End If
        If dbType = db.msSql Then
            Dim sqlCmd As New SqlDataAdapter("select ContactId, Contact from tblContacts where MyStatus='N'", strCn)
            sqlCmd.Fill(dsDefectLog, "tblContacts")
            sqlCmd = Nothing
        Else
            Dim sqlCmd As New SQLiteDataAdapter("select ContactId, Contact from tblContacts where MyStatus='N'", strCn)
            sqlCmd.Fill(dsDefectLog, "tblContacts")
            sqlCmd = Nothing
        End If
        Dim dv As New DataView(dsDefectLog.Tables("tblContacts"))
        dv.Sort = "Contact"

        Return dv
    End Function

    ''' <summary>
    '''  Gets List of defectIds from tblDefectLog
    '''  Data selected based on status of project = N
    ''' </summary>
    ''' <param name="blnRefresh">Refresh the dataset</param>
    ''' <returns>list of DefectIds as a DataTable</returns>
    ''' <remarks></remarks>
    Public Shared Function getAllDefectIds(ByVal blnRefresh As Boolean) As DataTable
        ' Lists the ids of defects whose project has MyStatus 'N', using the subquery. The shared
        ' table itself is returned rather than a view, so the next call clears the rows the caller
        ' holds.
        Dim strCn As String = sConnection.getCnString
        'New Implementation
        If Convert.ToBoolean(dsDefectLog.Tables("tblDefectIds") Is Nothing) Then
        Else
            dsDefectLog.Tables("tblDefectIds").Clear()
        End If
        If dbType = db.msSql Then
            Dim sqlCmd As New SqlDataAdapter("select DefectId from tblDefectLog Where ProjectId in (Select ProjectId from tblProjects where MyStatus = 'N')", strCn)
            sqlCmd.Fill(dsDefectLog, "tblDefectIds")
            sqlCmd = Nothing
        Else
            Dim sqlCmd As New SQLiteDataAdapter("select DefectId from tblDefectLog Where ProjectId in (Select ProjectId from tblProjects where MyStatus = 'N')", strCn)
            sqlCmd.Fill(dsDefectLog, "tblDefectIds")
            sqlCmd = Nothing
        End If

        Return dsDefectLog.Tables("tblDefectIds")
    End Function

    ''' <summary>
    '''  Adds a VarChar parameter to the command.
    ''' </summary>
    Private Shared Sub addParameter(ByVal cmd As IDbCommand, ByVal name As String, ByVal value As String)
        ' Every parameter is created as VarChar through sConnection.get_Parameter, which receives
        ' the enum's integer value. A Nothing value is sent as an empty string, so this helper
        ' never sends DBNull.
        Dim param As IDbDataParameter = sConnection.get_Parameter(name, Convert.ToInt32(SqlDbType.VarChar))
        param.Value = If(value, "")
        cmd.Parameters.Add(param)
    End Sub

    ''' <summary>
    '''  Gets the next defectId for the project
    '''  Data selected based on status of project = N
    ''' </summary>
    ''' <param name="projectNm">Defect Id based on project</param>
    ''' <returns>DefectId as string for a project</returns>
    ''' <remarks></remarks>
    Public Shared Function getDefectId(ByVal projectNm As String) As String
        ' Builds the next defect id from the project's short id, a dot and a five-digit number one
        ' past the highest existing number for that project. Example: short id "PRJ" with a
        ' maximum DefectId of "PRJ.00041" gives "PRJ.00042", and a project with no defects gets
        ' "PRJ.00001". An unknown project or any error returns an empty string.
        Dim strPrjId As String
        Dim sqlCmd As System.Data.IDbCommand
        Dim strDefectId As String = ""
        Try

            strPrjId = getPrjId(projectNm)
            If strPrjId <> "" Then
                Dim objCn As System.Data.IDbConnection = sConnection.open_Connection()
                ' The connection is opened here if needed. A broken or still-closed connection
                ' returns an empty id instead of throwing.
                If objCn.State <> ConnectionState.Open Then objCn.Open()
                If objCn.State = ConnectionState.Broken OrElse objCn.State = ConnectionState.Closed Then
                    Return ""
                End If
                ' The text holds two statements, but ExecuteScalar returns only the first column
                ' of the first row of the first result, which is the count.
                sqlCmd = sConnection.Open_Command("select count(*) from tblDefectLog where ProjectId=@ProjectId;select * from tblDefectLog where ProjectId=@ProjectId", objCn)
                addParameter(sqlCmd, "@ProjectId", strPrjId.Trim.ToString)
                sqlCmd.CommandType = CommandType.Text
                Dim obj As Long = Convert.ToInt64(sqlCmd.ExecuteScalar())
                If obj > 0 Then
                    ' MAX compares the ids as text. The five-digit zero padding keeps text order
                    ' equal to numeric order for numbers up to 99999 within a project.
                    sqlCmd = sConnection.Open_Command("Select max(DefectId) from tblDefectLog where ProjectId = @ProjectId", objCn)
                    addParameter(sqlCmd, "@ProjectId", strPrjId.Trim.ToString)
                    sqlCmd.CommandType = CommandType.Text
                    Dim objDefectId As Object = sqlCmd.ExecuteScalar()
                    If Not IsNothing(objDefectId) Then
                        If objDefectId.ToString <> "" Then
                            ' Takes everything after the first dot; an id with no dot makes
                            ' IndexOf return -1, so the whole text is parsed. If Integer.Parse
                            ' fails on non-numeric text, the catch returns an empty string. Format
                            ' pads the result, so 42 becomes "00042".
                            Dim tempStr As String = objDefectId.ToString.Substring((objDefectId.ToString.IndexOf(".")) + 1)
                            strDefectId = strPrjId.Trim + "." + Format(Integer.Parse(tempStr) + 1, "00000").ToString
                        End If
                    Else
                        strDefectId = strPrjId.Trim + "." + Format(1, "00000")
                    End If
                    sqlCmd = Nothing
                    objDefectId = Nothing
                Else
                    strDefectId = strPrjId.Trim + "." + Format(1, "00000")
                End If
                Return strDefectId
            Else
                Return ""
            End If

        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Looks the project up by its trimmed name and returns the Id column, unlike getPrjId, which
    ''' returns ProjectId. A missing project or an empty value gives "0".
    ''' </summary>
    Public Shared Function getProjectId(ByVal prj As String) As String
        Dim objCn As System.Data.IDbConnection = sConnection.open_Connection()
        Dim sqlCmd As System.Data.IDbCommand
        sqlCmd = sConnection.Open_Command("select Id from tblProjects where Project=@Project", objCn)
        addParameter(sqlCmd, "@Project", prj.Trim.ToString)
        sqlCmd.CommandType = CommandType.Text
        Dim obj As Object = sqlCmd.ExecuteScalar()
        If Not IsNothing(obj) Then
            If obj.ToString <> "" Then
                Return obj.ToString
            Else
                Return "0".ToString
            End If
        Else
            Return "0".ToString
        End If

    End Function

    ''' <summary>
    ''' True when at least one project row has this trimmed name.
    ''' </summary>
    Public Shared Function CheckIfProjectExistsByName(ByVal prj As String) As Boolean
        Dim objCn As System.Data.IDbConnection = sConnection.open_Connection()
        Dim sqlCmd As System.Data.IDbCommand
        Dim obj As Long
        Dim strQry As String
        strQry = "select count(*) from tblProjects where Project=@Project"
        sqlCmd = sConnection.Open_Command(strQry, objCn)
        addParameter(sqlCmd, "@Project", prj.Trim.ToString)
        sqlCmd.CommandType = CommandType.Text
        obj = Convert.ToInt64(sqlCmd.ExecuteScalar())
        If obj > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Checks the ProjectId column, the short id that getDefectId uses as the prefix of defect ids.
    ''' </summary>
    Public Shared Function CheckIfProjectExistsByShortName(ByVal prj As String) As Boolean
        Dim objCn As System.Data.IDbConnection = sConnection.open_Connection()
        Dim sqlCmd As System.Data.IDbCommand
        Dim obj As Long
        Dim strQry As String
        strQry = "select count(*) from tblProjects where ProjectId=@ProjectId"
        sqlCmd = sConnection.Open_Command(strQry, objCn)
        addParameter(sqlCmd, "@ProjectId", prj.Trim.ToString)
        sqlCmd.CommandType = CommandType.Text
        obj = Convert.ToInt64(sqlCmd.ExecuteScalar())
        If obj > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns the ProjectId for a project name, which is passed untrimmed. ExecuteScalar gives
    ''' Nothing when no row matches and DBNull for a null column, whose text is empty, so both cases
    ''' return the empty string that saveDeffect and getDefectId test for.
    ''' </summary>
    Public Shared Function getPrjId(ByVal prj As String) As String
        Dim objCn As System.Data.IDbConnection = sConnection.open_Connection()
        Dim sqlCmd As System.Data.IDbCommand
        sqlCmd = sConnection.Open_Command("select projectId from tblProjects where Project=@Project", objCn)
        addParameter(sqlCmd, "@Project", prj.ToString)
        sqlCmd.CommandType = CommandType.Text
        Dim obj As Object = sqlCmd.ExecuteScalar()
        If Not IsNothing(obj) Then
            If obj.ToString <> "" Then
                Return obj.ToString
            Else
                Return ""
            End If
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' The reverse of getPrjId: returns the project name for a ProjectId, or an empty string.
    ''' </summary>
    Public Shared Function getProject(ByVal prjId As String) As String
        Dim objCn As System.Data.IDbConnection = sConnection.open_Connection()
        Dim sqlCmd As System.Data.IDbCommand
        sqlCmd = sConnection.Open_Command("select project from tblProjects where ProjectId=@ProjectId", objCn)
        addParameter(sqlCmd, "@ProjectId", prjId)
        sqlCmd.CommandType = CommandType.Text
        Dim obj As Object = sqlCmd.ExecuteScalar()
        If Not IsNothing(obj) Then
            If obj.ToString <> "" Then
                Return obj.ToString
            Else
                Return ""
            End If
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' The same lookup keyed by the Id column that getProjectId returns.
    ''' </summary>
    Public Shared Function getProjectById(ByVal prjId As String) As String
        Dim objCn As System.Data.IDbConnection = sConnection.open_Connection()
        Dim sqlCmd As System.Data.IDbCommand
        sqlCmd = sConnection.Open_Command("select project from tblProjects where Id=@Id", objCn)
        addParameter(sqlCmd, "@Id", prjId)
        sqlCmd.CommandType = CommandType.Text
        Dim obj As Object = sqlCmd.ExecuteScalar()
        If Not IsNothing(obj) Then
            If obj.ToString <> "" Then
                Return obj.ToString
            Else
                Return ""
            End If
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Returns StartDt as the provider's value converted with ToString, or an empty string when the
    ''' row or value is missing.
    ''' </summary>
    Public Shared Function getProjectStartDate(ByVal prjId As String) As String
        Dim objCn As System.Data.IDbConnection = sConnection.open_Connection()
        Dim sqlCmd As System.Data.IDbCommand
        sqlCmd = sConnection.Open_Command("select StartDt from tblProjects where Id=@Id", objCn)
        addParameter(sqlCmd, "@Id", prjId)
        sqlCmd.CommandType = CommandType.Text
        Dim obj As Object = sqlCmd.ExecuteScalar()
        If Not IsNothing(obj) Then
            If obj.ToString <> "" Then
                Return obj.ToString
            Else
                Return ""
            End If
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Returns EndDt the same way as getProjectStartDate.
    ''' </summary>
    Public Shared Function getProjectEndDate(ByVal prjId As String) As String
        Dim objCn As System.Data.IDbConnection = sConnection.open_Connection()
        Dim sqlCmd As System.Data.IDbCommand
        sqlCmd = sConnection.Open_Command("select EndDt from tblProjects where Id=@Id", objCn)
        addParameter(sqlCmd, "@Id", prjId)
        sqlCmd.CommandType = CommandType.Text
        Dim obj As Object = sqlCmd.ExecuteScalar()
        If Not IsNothing(obj) Then
            If obj.ToString <> "" Then
                Return obj.ToString
            Else
                Return ""
            End If
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Returns "0" when the program name is unknown, so saveDeffect stores "0" as the ProgramId
    ''' rather than an empty value.
    ''' </summary>
    Public Shared Function getProgramId(ByVal ProgName As String) As String
        Dim sqlCmd As System.Data.IDbCommand
        Dim objCn As System.Data.IDbConnection = sConnection.open_Connection
        sqlCmd = sConnection.Open_Command("select ProgramId from tblProgram where Program = @Program", objCn)
        addParameter(sqlCmd, "@Program", ProgName.ToString)
        sqlCmd.CommandType = CommandType.Text
        Dim obj As Object = sqlCmd.ExecuteScalar()
        If Not IsNothing(obj) Then
            If obj.ToString <> "" Then
                Return obj.ToString
            Else
                Return "0".ToString
            End If
        Else
            Return "0".ToString
        End If

    End Function

    ''' <summary>
    ''' A blank id returns an empty string without querying. Unlike getModule, a missing program
    ''' also returns an empty string rather than "0".
    ''' </summary>
    Public Shared Function getProgram(ByVal progId As String) As String
        If progId.Trim = "" Then Return ""
        Dim objCn As System.Data.IDbConnection = sConnection.open_Connection()
        Dim sqlCmd As System.Data.IDbCommand
        sqlCmd = sConnection.Open_Command("select Program from tblProgram where ProgramId=@ProgramId", objCn)
        addParameter(sqlCmd, "@ProgramId", progId)
        sqlCmd.CommandType = CommandType.Text
        Dim obj As Object = sqlCmd.ExecuteScalar()
        If Not IsNothing(obj) Then
            If obj.ToString <> "" Then
                Return obj.ToString
            Else
                Return ""
            End If
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Trims the module name before the lookup and returns "0" when nothing matches.
    ''' </summary>
    Public Shared Function getModuleId(ByVal modName As String) As String
        Dim objCn As System.Data.IDbConnection = sConnection.open_Connection()
        Dim sqlCmd As System.Data.IDbCommand
        sqlCmd = sConnection.Open_Command("select ModuleId from tblModule where Module=@Module", objCn)
        addParameter(sqlCmd, "@Module", modName.Trim)
        sqlCmd.CommandType = CommandType.Text
        Dim obj As Object = sqlCmd.ExecuteScalar()
        If Not IsNothing(obj) Then
            If obj.ToString <> "" Then
                Return obj.ToString
            Else
                Return "0".ToString
            End If
        Else
            Return "0".ToString
        End If
    End Function

    ''' <summary>
    ''' Returns the module name for an id, or "0" when the id is unknown or the name is empty.
    ''' </summary>
    Public Shared Function getModule(ByVal modefectId As String) As String
        Dim objCn As System.Data.IDbConnection = sConnection.open_Connection()
        Dim sqlCmd As System.Data.IDbCommand
        sqlCmd = sConnection.Open_Command("select Module from tblModule where ModuleId=@ModuleId", objCn)
        addParameter(sqlCmd, "@ModuleId", modefectId)
        sqlCmd.CommandType = CommandType.Text
        Dim obj As Object = sqlCmd.ExecuteScalar()
        If Not IsNothing(obj) Then
            If obj.ToString <> "" Then
                Return obj.ToString
            Else
                Return "0".ToString
            End If
        Else
            Return "0".ToString
        End If
    End Function

    ''' <summary>
    ''' Resolves the project, program and module names to ids, then inserts a new defect or updates
    ''' an existing one, depending on whether the defect id is already in tblDefectLog. Each branch
    ''' writes the log row, the image rows and the system information in one transaction and commits
    ''' only when the first two succeed; a failure rolls back and returns False. The lookups and the
    ''' existence check run before the transaction starts.
    ''' </summary>
    Public Shared Function saveDeffect(ByVal rDt As Date, ByVal defID As String, ByVal prjName As String, ByVal mdName As String, ByVal progName As String, ByVal dType As String, ByVal dSty As String, ByVal dPty As String, ByVal dRB As String, ByVal remarks As String, ByVal strRep As String, ByVal DStatus As String) As Boolean
        Dim strPrjId As String
        Dim strMdId As String
        Dim strProgId As String
        strPrjId = getPrjId(prjName).Trim
        strProgId = getProgramId(progName).Trim
        strMdId = getModuleId(mdName).Trim
        If Not CheckIfDefectExist(defID) Then
            Dim objCn As System.Data.IDbConnection = sConnection.open_Connection()
            Dim trans As System.Data.IDbTransaction = objCn.BeginTransaction
            Dim strQry As String
            Dim strDate As String
            ' SQLite gets ISO yyyy-MM-dd text, the same form fillDefects uses in its SQLite query.
            ' Other databases get the short date of the current culture.
            If dbType = db.sqlLite Then
                strDate = rDt.Date.ToString("yyyy-MM-dd")
            Else
                strDate = rDt.Date.ToShortDateString
            End If
            ' Status is fixed to 'N' for new rows, and the update statement below leaves Status as
            ' it was.
            strQry = "insert into tblDefectLog (ReportedDt,ProjectId,ModuleId,ProgramId,DefectId,DefectType,DefectSeviarity,DefectPriority,userid,Remarks,Status,Reproducible,DStatus) values (@ReportedDt,@ProjectId,@ModuleId,@ProgramId,@DefectId,@DefectType,@DefectSeviarity,@DefectPriority,@UserId,@Remarks,'N',@Reproducible,@DStatus)"
            If executeDefectCommand(strQry, objCn, trans, strDate, strPrjId, strMdId, strProgId, defID, dType, dSty, dPty, dRB, remarks, strRep, DStatus) Then
                ' Type "N" makes getImgData read the image bytes from the Temp\(New Defect) folder
                ' under the startup path.
                If saveImagesDb(defID, prjName, "N"c, objCn, trans) Then
                    ' The Boolean result here does not affect the commit.
                    saveSysInformation(defID, trans, objCn)
                    trans.Commit()
                    ' The temporary folder is removed only after the commit, so a rollback keeps
                    ' the files in place.
                    deleteNewDefectTemp()
                    Return True
                Else
                    trans.Rollback()
                    Return False
                End If
            Else
                trans.Rollback()
                Return False
            End If
        Else
            Dim objCn As System.Data.IDbConnection = sConnection.open_Connection()
            Dim trans As System.Data.IDbTransaction = objCn.BeginTransaction
            Dim strQry As String
            Dim strDate As String
            If dbType = db.sqlLite Then
                strDate = rDt.Date.ToString("yyyy-MM-dd")
            Else
                strDate = rDt.Date.ToShortDateString
            End If
            strQry = "update tblDefectLog set ReportedDt=@ReportedDt,ProjectId=@ProjectId, ModuleId=@ModuleId,ProgramId=@ProgramId,DefectType=@DefectType,DefectSeviarity=@DefectSeviarity,DefectPriority=@DefectPriority,userid=@UserId,Remarks=@Remarks, Reproducible=@Reproducible,DStatus=@DStatus where DefectId=@DefectId"
            If executeDefectCommand(strQry, objCn, trans, strDate, strPrjId, strMdId, strProgId, defID, dType, dSty, dPty, dRB, remarks, strRep, DStatus) Then
                ' Type "U" reads the image files from the startup path, project name and defect id
                ' folder, where fillImages writes them.
                If saveImagesDb(defID, prjName, "U"c, objCn, trans) Then
                    saveSysInformation(defID, trans, objCn)
                    trans.Commit()
                    Return True
                Else
                    trans.Rollback()
                    Return False
                End If
            Else
                trans.Rollback()
                Return False
            End If
        End If
    End Function

    Private Shared Function executeDefectCommand(ByVal strQry As String, ByVal cn As IDbConnection, ByVal trans As IDbTransaction, ByVal strDate As String, ByVal strPrjId As String, ByVal strMdId As String, ByVal strProgId As String, ByVal defID As String, ByVal dType As String, ByVal dSty As String, ByVal dPty As String, ByVal dRB As String, ByVal remarks As String, ByVal strRep As String, ByVal DStatus As String) As Boolean
        Try
            Dim sqlCmd As IDbCommand = sConnection.Open_Command(strQry, cn)
            ' The command joins the caller's transaction. Providers such as SqlClient reject a
            ' command on a connection that has a pending transaction unless the command is
            ' enlisted in it.
            sqlCmd.Transaction = trans
            sqlCmd.CommandType = CommandType.Text
            addParameter(sqlCmd, "@ReportedDt", strDate)
            addParameter(sqlCmd, "@ProjectId", strPrjId)
            addParameter(sqlCmd, "@ModuleId", strMdId)
            addParameter(sqlCmd, "@ProgramId", strProgId)
            addParameter(sqlCmd, "@DefectId", defID)
            addParameter(sqlCmd, "@DefectType", dType)
            addParameter(sqlCmd, "@DefectSeviarity", dSty)
            addParameter(sqlCmd, "@DefectPriority", dPty)
            addParameter(sqlCmd, "@UserId", dRB)
            addParameter(sqlCmd, "@Remarks", remarks)
            addParameter(sqlCmd, "@Reproducible", strRep)
            addParameter(sqlCmd, "@DStatus", DStatus)
            sqlCmd.ExecuteNonQuery()
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds one text from every tblSInformation row whose Status is 'Y': its Description, two
    ''' &lt;br&gt; tags, then what SystemInformation.getSysInformation returns for its Name. The
    ''' defect's previous row in tblDefectSysInformation is deleted and the new text inserted, both
    ''' within the caller's transaction.
    ''' </summary>
    Private Shared Function saveSysInformation(ByVal DefectId As String, ByVal trans As IDbTransaction, ByVal cn As IDbConnection) As Boolean
        Try
            Dim strQ As String = "select * from tblSInformation where Status='Y'"
            ' The settings are read through sConnection.getTable outside the caller's transaction.
            ' A Nothing result skips the delete and the insert and still returns True.
            Dim dt As DataTable = sConnection.getTable(strQ)
            Dim strSI As String = ""
            Dim iCnt As Integer
            Dim newQ As String
            If Not dt Is Nothing Then
                For iCnt = 0 To dt.Rows.Count - 1
                    strSI = strSI & dt.Rows(iCnt)("Description").ToString & "<br><br>"
                    strSI = strSI + SystemInformation.getSysInformation(Convert.ToString(dt.Rows(iCnt)("Name")))
                Next
                ' These statements are built as text, so single quotes in the id and in the
                ' collected text are doubled to keep the literals intact.
                newQ = "delete from tblDefectSysInformation where DefectId='" & Replace(DefectId, "'", "''") & "'"
                sConnection.excuteCommand(newQ, cn, trans)
                newQ = ""
                newQ = "insert into tblDefectSysInformation (DefectId,SysInformation) values('" & Replace(DefectId, "'", "''") & "','" & strSI.Replace("'", "''") & "')"
                sConnection.excuteCommand(newQ, cn, trans)
                Return True
            Else
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, p_Message)
            Return False
        End Try
    End Function

    Public Shared Function deleteDefect(ByVal defID As String) As Boolean
        Dim iCnt As Integer
        Dim sqlCmd As System.Data.IDbCommand
        Dim objCn As System.Data.IDbConnection = sConnection.open_Connection()
        If objCn.State <> ConnectionState.Open Then objCn.Open()
        If objCn.State = ConnectionState.Broken OrElse objCn.State = ConnectionState.Closed Then
            Return False
        End If
        ' The log row is deleted first, and system information and image rows are deleted only if
        ' that row existed.
        ' Returns True when there were no images or all were removed. Returns False when the
        ' defect was not found. These commands run without a transaction.
        sqlCmd = sConnection.Open_Command("Delete from tblDefectLog where DefectId=@DefectId", objCn)
        addParameter(sqlCmd, "@DefectId", defID)
        iCnt = sqlCmd.ExecuteNonQuery()
        If iCnt > 0 Then
            sqlCmd = sConnection.Open_Command("Delete from tblDefectSysInformation where DefectId=@DefectId", objCn)
            addParameter(sqlCmd, "@DefectId", defID)
            sqlCmd.ExecuteNonQuery()
            sqlCmd = Nothing
            sqlCmd = sConnection.Open_Command("Select count(*) from tblDLImageDt where DefectId = @DefectId", objCn)
            addParameter(sqlCmd, "@DefectId", defID)
            Dim res As Object = sqlCmd.ExecuteScalar()
            ' The count arrives as an object whose type depends on the provider. Going through its
            ' text and Convert.ToDecimal accepts forms such as "3" or "3.0" before the zero test.
            If Convert.ToBoolean(Convert.ToInt32(Convert.ToDecimal(res.ToString.Trim)) = 0) Then
                Return True
            Else
                sqlCmd = Nothing
                sqlCmd = sConnection.Open_Command("Delete from tblDLImageDt where DefectId=@DefectId", objCn)
                addParameter(sqlCmd, "@DefectId", defID)
                iCnt = sqlCmd.ExecuteNonQuery()
                If iCnt > 0 Then
                    sqlCmd = Nothing
                    Return True
                End If
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Rewrites a defect's image rows. The old rows are deleted first; then each row of the
    ''' in-memory image table becomes one insert carrying the defect id, the bare file name, the
    ''' remarks, the image id as ImgIndex and the file's bytes. An insert that affects no row, or
    ''' any exception, returns False. A missing or empty image table leaves the defect with no image
    ''' rows.
    ''' </summary>
    Private Shared Function saveImagesDb(ByVal defectId As String, ByVal project As String, ByVal type As Char, ByVal cn As IDbConnection, ByVal trans As IDbTransaction) As Boolean
        Try
            deleteImagesDb(defectId, cn, trans)
            If dtImage Is Nothing Then Return True
            If dtImage.Rows.Count > 0 Then
                Dim i As Integer
                Dim imgPath As String
                For i = 0 To dtImage.Rows.Count - 1
                    'insert into database table
                    If cn.State <> ConnectionState.Open Then cn.Open()
                    Dim sqlCmd As IDbCommand = sConnection.Open_Command("", cn)
                    sqlCmd.Transaction = trans
                    imgPath = dtImage.Rows(i).Item(1).ToString
                    ' The replacements run whenever the marker is not at the very start of the
                    ' name, which includes names that lack it. In that case Temp becomes the
                    ' project name and the marker becomes the defect id.
                    If imgPath.IndexOf("(New Defect)") <> 0 Then
                        imgPath = imgPath.Replace("Temp", project.ToString)
                        imgPath = imgPath.Replace("(New Defect)", defectId)
                    End If
                    ' Splitting on backslash keeps only the last segment, so a full path and a
                    ' bare name both store just the file name. Example: "folder\3.jpg" stores
                    ' "3.jpg".
                    Dim strPath() As String = imgPath.Split("\".ToCharArray)
                    Dim imgName As String = strPath(strPath.Length - 1)
                    sqlCmd.CommandText = "insert into tblDLImageDt (DefectId,ImageName,Comment,ImgIndex,ImgData) values (@DefectId,@ImageName,@Comment,@ImgIndex,@ImgData)"
                    Dim param As IDbDataParameter
                    param = sConnection.get_Parameter("@DefectId", Convert.ToInt32(SqlDbType.VarChar))
                    param.Value = defectId
                    sqlCmd.Parameters.Add(param)
                    param = Nothing

                    param = sConnection.get_Parameter("@ImageName", Convert.ToInt32(SqlDbType.VarChar))
                    param.Value = imgName
                    sqlCmd.Parameters.Add(param)
                    param = Nothing

                    param = sConnection.get_Parameter("@Comment", Convert.ToInt32(SqlDbType.VarChar))
                    param.Value = dtImage.Rows(i).Item(2).ToString
                    sqlCmd.Parameters.Add(param)
                    param = Nothing

                    param = sConnection.get_Parameter("@ImgIndex", Convert.ToInt32(SqlDbType.VarChar))
                    param.Value = dtImage.Rows(i).Item(0).ToString
                    sqlCmd.Parameters.Add(param)
                    param = Nothing

                    param = sConnection.get_Parameter("@ImgData", Convert.ToInt32(SqlDbType.Binary))
                    ' The bytes are read using the row's stored name unchanged, not the rewritten
                    ' imgPath, and the type argument picks the folder in getImgData.
                    param.Value = getImgData(dtImage.Rows(i).Item(1).ToString, defectId, project, type)
                    sqlCmd.Parameters.Add(param)
                    If sqlCmd.ExecuteNonQuery <= 0 Then
                        Return False
                    End If
                    sqlCmd = Nothing
                Next
                Return True
            Else
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString & vbNewLine & ex.Source.ToString, p_Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' After a new defect's images are committed, its temporary folder is removed. If the folder
    ''' cannot be deleted, its files are killed instead.
    ''' </summary>
    Private Shared Sub deleteNewDefectTemp()
        ' The folder is left alone when the image table is missing or empty.
        If dtImage Is Nothing OrElse dtImage.Rows.Count = 0 Then Return
        Try
            Directory.Delete(Application.StartupPath & "\Temp\(New Defect)\", True)
        Catch
            Try
                ' Kill with *.* removes the files directly inside the folder but leaves the folder
                ' and any subfolders in place.
                Kill(Application.StartupPath & "\Temp\(New Defect)\*.*")
            Catch ex As Exception
                MessageBox.Show(ex.Message, p_Message)
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Type "N" reads from Temp\(New Defect)\. Other types
    ''' read from &lt;startup&gt;\&lt;project&gt;\&lt;defectId&gt;\. imgPath is a file name within
    ''' that folder.
    ''' </summary>
    Private Shared Function getImgData(ByVal imgPath As String, ByVal defectId As String, ByVal project As String, ByVal type As Char) As Byte()
        ' FileMode.Open throws when the file is missing. saveImagesDb catches that, shows it and
        ' returns False, so saveDeffect rolls back.
        Dim objFileStream As System.IO.FileStream
        If type = "N"c Then
            objFileStream = New System.IO.FileStream(Application.StartupPath & "\Temp\(New Defect)\" & imgPath, FileMode.Open)
        Else
            objFileStream = New System.IO.FileStream(Application.StartupPath & "\" & project & "\" & defectId & "\" & imgPath, FileMode.Open)
        End If
        ' VB array bounds are inclusive, so Length - 1 gives exactly Length bytes, and an empty
        ' file gives an empty array. CInt limits the file to Int32.MaxValue bytes.
        Dim arrImage(CInt(objFileStream.Length) - 1) As Byte
        objFileStream.Read(arrImage, 0, CInt(objFileStream.Length))
        objFileStream.Close()
        Return arrImage
    End Function

    ''' <summary>
    ''' A blank defect id skips the method. The count runs through sConnection.getScalar with the id
    ''' embedded as a quote-doubled literal, outside the transaction. Only a nonzero count triggers
    ''' the parameterized delete inside the caller's transaction.
    ''' </summary>
    Private Shared Sub deleteImagesDb(ByVal defectId As String, ByVal cn As IDbConnection, ByVal trans As IDbTransaction)
        Dim strQry As String
        If Not defectId.Trim = "" Then
            strQry = "delete from tblDLImageDt where DefectId=@DefectId"
            'execute the query and delete from dbo.tblDLImageDt
            Dim intCnt As Integer = sConnection.getScalar("Select Count(DefectId) from tblDLImageDt where DefectId = '" & defectId.Trim.ToString.Replace("'", "''") & "'")
            If intCnt > 0 Then
                If cn.State <> ConnectionState.Open Then cn.Open()
                Dim sqlCmd As IDbCommand = sConnection.Open_Command(strQry, cn)
                sqlCmd.Transaction = trans
                addParameter(sqlCmd, "@DefectId", defectId.Trim)
                sqlCmd.ExecuteNonQuery()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the connection if needed and counts the rows for the id. saveDeffect uses the result
    ''' to choose between insert and update.
    ''' </summary>
    Private Shared Function CheckIfDefectExist(ByVal defectId As String) As Boolean
        Dim objCn As System.Data.IDbConnection = sConnection.open_Connection()
        Dim sqlCmd As System.Data.IDbCommand
        If objCn.State <> ConnectionState.Open Then objCn.Open()
        sqlCmd = sConnection.Open_Command("select count(*) from tblDefectLog where DefectId=@DefectId", objCn)
        addParameter(sqlCmd, "@DefectId", defectId)
        sqlCmd.Connection = objCn
        If Convert.ToInt32(sqlCmd.ExecuteScalar) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' A shared DataSet keyed by table name. The lookup methods, getAllDefectIds, getDefectDet and
    ''' fillDefects each clear and refill their own named table, and moveDefects reads tblDefectLog
    ''' from it.
    ''' </summary>
    Private Shared dsDefectLog As New DataSet
    ''' <summary>
    ''' Replaces the shared tblDefectLog contents with the rows for one defect id and returns the
    ''' first row, or Nothing. The returned row belongs to the shared table, so a later fill clears
    ''' it, and moveDefects then navigates this one-row set.
    ''' </summary>
    Public Shared Function getDefectDet(ByVal defID As String) As DataRow
        If Convert.ToBoolean(dsDefectLog.Tables("tblDefectLog") Is Nothing) Then
        Else
            dsDefectLog.Tables("tblDefectLog").Clear()
        End If
        If dbType = db.msSql Then
            Dim sqlCmd As New SqlDataAdapter("select * from tblDefectLog where DefectId=@DefectId", sConnection.getCnString)
            addParameter(sqlCmd.SelectCommand, "@DefectId", defID.Trim)
            sqlCmd.Fill(dsDefectLog, "tblDefectLog")
        Else
            Dim sqlCmd As New SQLiteDataAdapter("select * from tblDefectLog where DefectId=@DefectId", sConnection.getCnString)
            ' The SQLite adapter is cast to IDbDataAdapter to reach its SelectCommand, so the
            ' shared addParameter helper can add the parameter.
            addParameter(CType(sqlCmd, IDbDataAdapter).SelectCommand, "@DefectId", defID.Trim)
            sqlCmd.Fill(dsDefectLog, "tblDefectLog")
        End If
        If dsDefectLog.Tables("tblDefectLog").Rows.Count > 0 Then
            Return dsDefectLog.Tables("tblDefectLog").Rows(0)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Loads every defect reported on one date into the shared tblDefectLog for moveDefects to
    ''' walk, and returns True when any were found. The date is embedded as text: the SQLite branch
    ''' uses yyyy-MM-dd, matching what saveDeffect stores, while the other branch uses the current
    ''' culture's default date and time form.
    ''' </summary>
    Public Shared Function fillDefects(ByVal dtRD As Date) As Boolean
        If Convert.ToBoolean(dsDefectLog.Tables("tblDefectLog") Is Nothing) Then
        Else
            dsDefectLog.Tables("tblDefectLog").Clear()
        End If
        If dbType = db.msSql Then
            Dim sqlCmd As New SqlDataAdapter("select * from tblDefectLog where ReportedDt='" & dtRD.Date.ToString & "'", sConnection.getCnString)
            sqlCmd.Fill(dsDefectLog, "tblDefectLog")
        Else
            Dim sqlCmd As New SQLiteDataAdapter("select * from tblDefectLog where ReportedDt='" & dtRD.Date.ToString("yyyy-MM-dd") & "'", sConnection.getCnString)
            sqlCmd.Fill(dsDefectLog, "tblDefectLog")
        End If

        ' cDefectId keeps its previous value here; moveDefects with bType 0 resets it to the first
        ' row.
        If dsDefectLog.Tables("tblDefectLog").Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Replaces the image table's rows with the defect's image rows. The query aliases the columns
    ''' to ImageId, ImagePath and Remarks so that Fill maps them into the existing columns, and
    ''' GROUP BY collapses rows that repeat the same index, name and comment.
    ''' </summary>
    Public Shared Function fillImages(ByVal defectId As String, ByVal project As String) As Boolean
        Try
            If dtImage Is Nothing Then
                createImageDataTable()
            Else
                dtImage.Clear()
            End If
            If dbType = db.msSql Then
                Dim sqlCmd As New SqlDataAdapter("select ImgIndex as 'ImageId', ImageName as 'ImagePath', comment as 'Remarks' from tblDLImageDt where DefectId=@DefectId group by ImgIndex,ImageName,comment", sConnection.getCnString)
                addParameter(sqlCmd.SelectCommand, "@DefectId", defectId.Trim)
                sqlCmd.Fill(dtImage)
            Else
                Dim sqlCmd As New SQLiteDataAdapter("select ImgIndex as 'ImageId', ImageName as 'ImagePath', comment as 'Remarks' from tblDLImageDt where DefectId=@DefectId group by ImgIndex,ImageName,comment", sConnection.getCnString)
                addParameter(CType(sqlCmd, IDbDataAdapter).SelectCommand, "@DefectId", defectId.Trim)
                sqlCmd.Fill(dtImage)
            End If
            If dtImage.Rows.Count > 0 Then
                ' The image data is written to disk so the file names in dtImage resolve under
                ' <startup>\<project>\<defectId>\. Any error is shown, the image table is cleared
                ' and False is returned.
                saveImagesToFile(defectId, project)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, p_Message)
            If Not dtImage Is Nothing Then dtImage.Clear()
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Loads the images like fillImages but returns the shared image table itself. When the defect
    ''' has no images or anything fails it returns Nothing; errors are swallowed rather than shown,
    ''' and the table is not cleared on failure.
    ''' </summary>
    Public Shared Function GetImagesInDT(ByVal defectId As String, ByVal project As String) As DataTable
        Try
            If dtImage Is Nothing Then
                createImageDataTable()
            Else
                dtImage.Clear()
            End If
            If dbType = db.msSql Then
                Dim sqlCmd As New SqlDataAdapter("select ImgIndex as 'ImageId', ImageName as 'ImagePath', comment as 'Remarks' from tblDLImageDt where DefectId=@DefectId group by ImgIndex,ImageName,comment", sConnection.getCnString)
                addParameter(sqlCmd.SelectCommand, "@DefectId", defectId.Trim)
                sqlCmd.Fill(dtImage)
            Else
                Dim sqlCmd As New SQLiteDataAdapter("select ImgIndex as 'ImageId', ImageName as 'ImagePath', comment as 'Remarks' from tblDLImageDt where DefectId=@DefectId group by ImgIndex,ImageName,comment", sConnection.getCnString)
                addParameter(CType(sqlCmd, IDbDataAdapter).SelectCommand, "@DefectId", defectId.Trim)
                sqlCmd.Fill(dtImage)
            End If
            If dtImage.Rows.Count > 0 Then
                saveImagesToFile(defectId, project)
                Return dtImage
            Else
                Return Nothing
            End If
        Catch
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the first stored system information text for the defect, or an empty string when
    ''' there is none or getTable returns Nothing. The id is embedded as a quote-doubled literal.
    ''' </summary>
    Public Shared Function getDefectSysInformation(ByVal defectId As String) As String
        Dim strQ As String = "select SysInformation from tblDefectSysInformation where DefectId='" & Replace(defectId, "'", "''") & "'"
        Dim dt As DataTable = sConnection.getTable(strQ)
        If Not dt Is Nothing Then
            If dt.Rows.Count > 0 Then
                Return dt.Rows(0).Item("SysInformation").ToString
            Else
                Return ""
            End If
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Writes every stored image of the defect to the startup path under the project and defect id
    ''' folders, keeping its ImageName, creating the folder and replacing existing files. The names
    ''' loaded into the image table then resolve there for getImgData with type "U". Returns True
    ''' when at least one file was written.
    ''' </summary>
    Private Shared Function saveImagesToFile(ByVal defectId As String, ByVal project As String) As Boolean
        Dim strQ As String
        Dim strPath As String = ""
        Dim strFile As String
        Dim fStr As System.IO.FileStream
        Dim iImg() As Byte
        Dim flag As Boolean = False
        strQ = "select ImageName,imgData from tblDLImageDt where DefectId=@DefectId"
        Dim cn As System.Data.IDbConnection = sConnection.open_Connection()
        Dim cmd As System.Data.IDbCommand = sConnection.Open_Command(strQ, cn)
        addParameter(cmd, "@DefectId", defectId.Trim)
        If cn.State <> ConnectionState.Open Then cn.Open()
        Dim dRdr As IDataReader = cmd.ExecuteReader
        Do While dRdr.Read
            strPath = Application.StartupPath & "\" & project & "\" & defectId
            If Not Directory.Exists(strPath) Then
                Directory.CreateDirectory(Application.StartupPath & "\" & project & "\" & defectId)
            End If
            strFile = Application.StartupPath & "\" & project & "\" & defectId & "\" & dRdr(0).ToString
            If File.Exists(strFile) Then
                File.Delete(Application.StartupPath & "\" & project & "\" & defectId & "\" & dRdr(0).ToString)
            End If
            fStr = New FileStream(Application.StartupPath & "\" & project & "\" & defectId & "\" & dRdr(0).ToString, FileMode.Create)
            ' DirectCast needs the provider to return the column as a Byte array; any other type
            ' throws to the caller.
            iImg = DirectCast(dRdr(1), Byte())
            fStr.Write(iImg, 0, iImg.Length)
            flag = True
            fStr.Close()
        Loop
        cn.Close()
        Return flag
    End Function
    ''' <summary>
    ''' The current image's id as text, compared with Item(0) of the image table. It starts at "1".
    ''' AddImage, moveImage and moveDefects change it, and ReplaceImage, deleteImage, updateImage,
    ''' GetImageFilePath and updateRemarks act on the row it names.
    ''' </summary>
    Private Shared cImageId As String = "1"

    ''' <summary>
    ''' Counts the deleteImage calls that finish without an error.
    ''' </summary>
    Private Shared cImageDelId As Integer = 0

    ''' <summary>
    ''' The one-based position of the current defect in the shared tblDefectLog, moved by
    ''' moveDefects.
    ''' </summary>
    Public Shared cDefectId As Long = 1
    ''' <summary>
    ''' bType 0 goes to the first defect, 1 back one, 2 forward one and 3 to the last, staying put
    ''' at either end. The row at position cDefectId is returned and the current image resets to
    ''' "1". Example with three rows: at 3, bType 2 keeps 3, and at 1, bType 1 keeps 1. tblDefectLog
    ''' must already exist, created by fillDefects or getDefectDet.
    ''' </summary>
    Public Shared Function moveDefects(ByVal bType As Byte) As DataRow
        Dim dt As DataTable = dsDefectLog.Tables("tblDefectLog")
        If dt.Rows.Count > 0 Then
            If bType = 0 Then
                cDefectId = 1
            ElseIf bType = 1 Then
                If cDefectId >= 1 AndAlso cDefectId <> 1 Then
                    cDefectId = cDefectId - 1
                End If
            ElseIf bType = 2 Then
                If cDefectId <= dt.Rows.Count AndAlso cDefectId <> dt.Rows.Count Then
                    cDefectId = cDefectId + 1
                End If
            ElseIf bType = 3 Then
                cDefectId = Convert.ToInt64(dt.Rows.Count.ToString)
            End If
            cImageId = "1"
            ' Converts the one-based position to the zero-based row index.
            Return dt.Rows(CInt(cDefectId - 1))
        Else
            cImageId = "1"
            Return Nothing
        End If
    End Function

    'attachments

    Public Shared Function saveAttachmentsToFile(ByVal defectId As String, ByVal strFileName As String) As Boolean
        ' Reads the stored bytes of one attachment and writes them to the Attachments folder under
        ' the startup path, as the defect id, an underscore and the file name, which is the name
        ' getAttachment reads. Returns False when no row matches. FileMode.Create truncates an
        ' existing file of that name.
        Dim strQ As String
        Dim iImg() As Byte
        Dim fStr As System.IO.FileStream
        Dim strFile As String
        Dim flag As Boolean
        strQ = "select sFile from tblDFiles where DefectId=@DefectId And sFileName = @sFileName"
        Dim cn As System.Data.IDbConnection = sConnection.open_Connection()
        Dim cmd As System.Data.IDbCommand = sConnection.Open_Command(strQ, cn)
        addParameter(cmd, "@DefectId", defectId.Trim)
        addParameter(cmd, "@sFileName", strFileName)
        If cn.State <> ConnectionState.Open Then cn.Open()
        Dim dRdr As IDataReader = cmd.ExecuteReader

        Do While dRdr.Read
            If Not Directory.Exists(Application.StartupPath & "\Attachments") Then
                Directory.CreateDirectory(Application.StartupPath & "\Attachments")
            End If

            strFile = Application.StartupPath & "\Attachments\" & defectId & "_" & strFileName
            If File.Exists(strFile) Then
                File.Delete(Application.StartupPath & "\Attachments\" & defectId & "_" & dRdr(0).ToString)
            End If
            fStr = New FileStream(Application.StartupPath & "\Attachments\" & defectId & "_" & strFileName, FileMode.Create)
            iImg = DirectCast(dRdr(0), Byte())
            fStr.Write(iImg, 0, iImg.Length)
            flag = True
            fStr.Close()
        Loop
        cn.Close()
        Return flag
    End Function

    ''' <summary>
    ''' Inserts one attachment into tblDFiles within the caller's transaction, reading its bytes
    ''' from the Attachments folder through getAttachment. Returns True only when the insert affects
    ''' a row. Errors, including a missing file, are shown and give False.
    ''' </summary>
    Public Shared Function saveAttachmentsToDb(ByVal defectId As String, ByVal strFileName As String, ByVal cn As IDbConnection, ByVal trans As IDbTransaction) As Boolean
        Dim flag As Boolean = False
        Try
            If cn.State <> ConnectionState.Open Then cn.Open()
            Dim sqlCmd As IDbCommand = sConnection.Open_Command("", cn)
            sqlCmd.Transaction = trans
            sqlCmd.CommandText = "insert into tblDFiles (DefectId,sFileName, sFile) values (@DefectId,@sFileName,@sFile)"

            Dim param As IDbDataParameter
            param = sConnection.get_Parameter("@DefectId", Convert.ToInt32(SqlDbType.VarChar))
            param.Value = defectId
            sqlCmd.Parameters.Add(param)
            param = Nothing

            param = sConnection.get_Parameter("@sFileName", Convert.ToInt32(SqlDbType.VarChar))
            param.Value = strFileName
            sqlCmd.Parameters.Add(param)
            param = Nothing

            param = sConnection.get_Parameter("@sFile", Convert.ToInt32(SqlDbType.Binary))
            param.Value = getAttachment(defectId, strFileName)
            sqlCmd.Parameters.Add(param)
            If sqlCmd.ExecuteNonQuery > 0 Then
                flag = True
            Else
                flag = False
                Return False
            End If
            sqlCmd = Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return flag
    End Function

    ''' <summary>
    ''' The file name is the defect id, an underscore and the attachment name, under Attachments in
    ''' the startup path. A missing file throws to the caller. The bytes are sized and read as in
    ''' getImgData.
    ''' </summary>
    Public Shared Function getAttachment(ByVal defectId As String, ByVal sFileName As String) As Byte()
        Dim objFileStream As System.IO.FileStream
        objFileStream = New System.IO.FileStream(Application.StartupPath & "\Attachments\" & defectId & "_" & sFileName, FileMode.Open)
        Dim arrImage(CInt(objFileStream.Length) - 1) As Byte
        objFileStream.Read(arrImage, 0, CInt(objFileStream.Length))
        objFileStream.Close()
        Return arrImage
    End Function

    'to create a text file
    Public Shared Sub createFileList(ByVal filePath As String)
        ' Writes the header of an Office file list: an xml element with the Office namespace and a
        ' MainFile entry pointing to ../myDoc.htm. The writer appends, so calling this on an
        ' existing file adds a second header.
        Dim sw As New System.IO.StreamWriter(filePath, True)
        sw.WriteLine("<xml xmlns:o=""urn:schemas-microsoft-com:office:office"">")
        sw.WriteLine("<o:MainFile HRef=""../myDoc.htm""/>")
        sw.Close()
    End Sub

    ''' <summary>
    ''' Adds one File entry per call, writing the header first when the list file does not exist
    ''' yet. The imgPath text goes into the attribute as given.
    ''' </summary>
    Public Shared Sub insertImgFileList(ByVal filePath As String, ByVal imgPath As String)
        If Not File.Exists(filePath) Then
            createFileList(filePath)
        End If
        Dim sw As New System.IO.StreamWriter(filePath, True)
        sw.WriteLine("<o:File HRef=""" & imgPath & """/>")
        sw.Close()
    End Sub

    ''' <summary>
    ''' Must come last, because it adds the list's own entry and the closing tag. Every writer here
    ''' appends, so anything written after this call falls outside the xml element.
    ''' </summary>
    Public Shared Sub closeFileList(ByVal filePath As String)
        Dim sw As New System.IO.StreamWriter(filePath, True)
        sw.WriteLine("<o:File HRef=""filelist.xml""/>")
        sw.WriteLine("</xml>")
        sw.Close()
    End Sub

    ''' <summary>
    ''' True only when the project's MyStatus is "N". A missing project or a null status converts to
    ''' an empty string and gives False.
    ''' </summary>
    Public Shared Function CheckProjectStatus(ByVal prj As String) As Boolean
        Dim objCn As System.Data.IDbConnection = sConnection.open_Connection()
        Dim sqlCmd As System.Data.IDbCommand
        sqlCmd = sConnection.Open_Command("select MyStatus from tblProjects where Project=@Project", objCn)
        addParameter(sqlCmd, "@Project", prj.Trim.ToString)
        sqlCmd.CommandType = CommandType.Text
        Dim obj As String = Convert.ToString(sqlCmd.ExecuteScalar())
        If obj = "N" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Only the value is a parameter; the table and column names are joined into the SQL text as
    ''' given, so they must name an existing table and column. Returns True when the first matching
    ''' row's MyStatus is "N".
    ''' </summary>
    Public Shared Function CheckItemStatus(ByVal strTableName As String, ByVal strColumnName As String, ByVal strColumnValue As String) As Boolean
        Dim objCn As System.Data.IDbConnection = sConnection.open_Connection()
        Dim sqlCmd As System.Data.IDbCommand
        sqlCmd = sConnection.Open_Command("select MyStatus from " & strTableName & " where " & strColumnName & "=@ColumnValue", objCn)
        addParameter(sqlCmd, "@ColumnValue", strColumnValue.Trim.ToString)
        sqlCmd.CommandType = CommandType.Text
        Dim obj As String = Convert.ToString(sqlCmd.ExecuteScalar())
        If obj = "N" Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
