Option Strict On
Imports System.Drawing
Imports System.IO
Imports System.IO.Directory
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D

Imports EvroRio.fieldValidation
Imports EvroRio.messaging


Namespace astro
Public Class frmImageBrowser
    Private gDrive As String
    Dim oNode As New TreeNode
    Private Sub b_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_close.Click

        Try
            ' Procedure to exit
            KeyExit()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    Private Sub frmImageBrowser_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try
            frmMDI.RestablishMDILogo()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    Private Sub frmImageBrowser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            frmMDI.utlCenterForm(Me, True)

            ' Populate the listbox with the drive names so the user can
            ' select a drive
            driveList.DataSource = My.Computer.FileSystem.Drives
            gDrive = "C:\"

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    Sub KeyExit()

        ' Close the form
        Try
            ' Close the form
            Me.Close()


        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub
    ''' <summary>
    ''' Columns are rebuilt on every call. SubItems must be added in column order, because readers
    ''' fetch extension, size and path by index 1, 2 and 3.
    ''' </summary>
    Public Sub getFiles(ByVal directory As System.IO.DirectoryInfo)

        ' Get the files from a passed directory and 
        ' populate the listview
        Try
            Dim myFile As System.IO.FileInfo
            Dim Files() As System.IO.FileInfo
            Dim myItem As ListViewItem

            ' Clear columns and items from previous
            ' selection
            ListView1.Columns.Clear()
            ListView1.Items.Clear()

            ' Setup listview columns
            ListView1.View = View.Details
            ListView1.Scrollable = True
            ListView1.Columns.Add("Filename", 200, HorizontalAlignment.Left)
            ListView1.Columns.Add("Extension", 75, HorizontalAlignment.Left)
            ListView1.Columns.Add("Bytes", 75, HorizontalAlignment.Left)
            ListView1.Columns.Add("Full Path", 500, HorizontalAlignment.Left)
            ' Width 0 hides a column but keeps its value in the item, so it can still be read and
            ' sorted on.
            ListView1.Columns(1).Width = 0 'Don't need extension to show
            ' However, need it to sort images correctly
            ' when displaying on thumbnail form
            ' If the Extension column is not present and 
            ' populated on the listview, the images will be
            ' sorted alphabetically 1 - 9, A - Z and then 
            ' the rest of the alphabet which will cause the
            ' jpgs to be sorted at the beginning and the scanned
            ' images at the end which will be incorrect for
            ' this application.
            ListView1.Columns(2).Width = 0 'Don't need size to show
            ListView1.Columns(3).Width = 0 'Don't need path to show

            ' Only files directly in this folder are listed, not those in subfolders.
            Files = directory.GetFiles
            For Each myFile In Files
                myItem = New ListViewItem(myFile.Name)
                myItem.SubItems.Add(myFile.Extension) 'subitem(1)
                ' Raw byte count with no formatting, e.g. 2048576.
                myItem.SubItems.Add(CType(myFile.Length, String)) ' subitem(2)
                myItem.SubItems.Add(myFile.FullName) 'subitem (3)

                ' Add the ListViewItem to the ListView.
                ListView1.Items.Add(myItem)
            Next

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

        Try
            Dim iListView As System.Windows.Forms.ListView = CType(sender, System.Windows.Forms.ListView)

            Dim selected As System.Windows.Forms.ListView.SelectedListViewItemCollection = iListView.SelectedItems

            ' Deselecting also raises this event with nothing selected; only the first selected
            ' item is ever shown.
            If selected.Count > 0 Then
                ' Show the filename selected so the user is aware
                ' of the exact folder (path) and filename of the 
                ' image being displayed
                lblFileName.Text = selected(0).SubItems(3).Text
                ' Paired with the call in Finally, so the second call runs even when loading the
                ' image throws.
                utlChangeCursor(cursorType.cursorHourGlass)
                Try
                    ' Try to display the selected file
                    ' if it's not a valid graphic display
                    ' "NO IMAGE"
                    ImgQuick.ImageLocation = lblFileName.Text
                Catch ex As Exception
                    ImgQuick.Image = Nothing
                    ImgQuick.Invalidate()
                Finally
                    utlChangeCursor(cursorType.cursorDefault)
                End Try

            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub


    Private Sub driveList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles driveList.SelectedIndexChanged, driveList.SelectedIndexChanged

        Try
            ' Drive that user selected is loaded into the TreeView control
            ' NOTE: All folders in the selected drive will be illustrated with clickable pluses
            '       if not, it will be a directory or folder with clickable pluses.
            '       Populate node will load the files
            gDrive = driveList.Text
            ' The root node's Text is the drive name, e.g. "C:\", which TreeView1_AfterSelect
            ' passes straight to Directory.Exists as a path.
            TreeView1.Nodes.Clear()
            oNode = New TreeNode
            oNode.ImageIndex = 0
            oNode.SelectedImageIndex = 0
            oNode.Text = driveList.Text


            TreeView1.Nodes.Add(oNode)
            ' Clear contents of the ListView
            ListView1.Columns.Clear()
            ListView1.Items.Clear()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    Private Sub cbAutoMonitorFolder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAutoMonitorFolder.CheckedChanged


        Try
            Dim pFolder As String

            txtMonitorFolder.Clear()
            ' Suppress bug in Directory
            pFolder = ""
            Try
                ' SelectedNode is Nothing until a folder is picked; the access then throws and
                ' pFolder stays empty.
                pFolder = TreeView1.SelectedNode.Text
            Catch ex As Exception
                ' Do nothing
            End Try

            ' Display the folder that the user selected in a text box
            txtMonitorFolder.Text = pFolder
            ' Is the check box checked
            If cbAutoMonitorFolder.Checked = True And pFolder = "" Then
                ' Yes, you have a function that allows you to auto monitor
                ' the folder and the user has not selected any folder yet
                ' Let the user know that he needs to select a folder
                MsgBox("You have not specified a destination folder to monitor")
                cbAutoMonitorFolder.Checked = False
                Exit Sub
            End If

            If cbAutoMonitorFolder.Checked Then
                ' Yes ( this is a toggle between visibility true or false)
                ' Load picture of the latest image in this folder
                FileSystemWatcher.Path = pFolder ' Watch this folder
                cbShowLatestPhoto.Enabled = True ' You can toggle on and off the ability to see the latest picture
                ' Setting Checked raises cbShowLatestPhoto_CheckedChanged, which shows whatever
                ' lblFileName holds at this point; the photo is shown again below once the latest
                ' file is found.
                cbShowLatestPhoto.Checked = True ' ...but, if you are monitoring a folder, this should be checked to show the latest pixture.
                ' Watch for changes in directory names, file names
                ' and attributes.
                FileSystemWatcher.NotifyFilter = NotifyFilters.DirectoryName
                FileSystemWatcher.NotifyFilter = FileSystemWatcher.NotifyFilter Or NotifyFilters.FileName
                FileSystemWatcher.NotifyFilter = FileSystemWatcher.NotifyFilter Or NotifyFilters.Attributes


                ' Add event handlers.
                RemoveHandler FileSystemWatcher.Changed, AddressOf watchedFolderContentsChanged
                RemoveHandler FileSystemWatcher.Created, AddressOf watchedFolderContentsChanged
                RemoveHandler FileSystemWatcher.Deleted, AddressOf watchedFolderContentsChanged
                AddHandler FileSystemWatcher.Changed, AddressOf watchedFolderContentsChanged
                AddHandler FileSystemWatcher.Created, AddressOf watchedFolderContentsChanged
                AddHandler FileSystemWatcher.Deleted, AddressOf watchedFolderContentsChanged


                FileSystemWatcher.EnableRaisingEvents = True ' Listen to the folder
                'Display the latest photo in the destination folder being monitored
                lblFileName.Text = findLatestPhotoInMonitorFolder(pFolder)
                displayLastPhoto()

            Else
                ' No, stop listening
                FileSystemWatcher.EnableRaisingEvents = False
                ' Unchecking raises cbShowLatestPhoto_CheckedChanged, which calls displayLastPhoto
                ' as well.
                cbShowLatestPhoto.Checked = False
                cbShowLatestPhoto.Enabled = False
                displayLastPhoto()
            End If

        Catch ex As Exception
            MsgBox(ex.Message + vbCrLf + "In Sub: " + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' The designer sets SynchronizingObject to this form, so watcher events run on the UI thread
    ''' and may touch controls directly.
    ''' </summary>
    Private Sub watchedFolderContentsChanged(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs)

        ' This function and the one above make up the interface between the class that
        ' monitors a folder and displays the pictures in the form
        Try
            Me.Text = txtMonitorFolder.Text
            Dim directory1 As DirectoryInfo
            ' Does the folder being monitored exist
            If Directory.Exists(txtMonitorFolder.Text) Then
                directory1 = New DirectoryInfo(txtMonitorFolder.Text)
                getFiles(directory1)
            End If

            ' e.Name is relative to the watched folder, so it is joined to a folder path here.
            If e.ChangeType = WatcherChangeTypes.Changed Then
                lblFileName.Text = txtMonitorFolder.Text + "\" + e.Name
                displayLastPhoto()
            End If
            If e.ChangeType = WatcherChangeTypes.Created Then
                lblFileName.Text = txtMonitorFolder.Text + "\" + e.Name
                displayLastPhoto()
            End If
            ' After a delete the label names the newest remaining file, but the picture is cleared
            ' instead of loaded.
            If e.ChangeType = WatcherChangeTypes.Deleted Then
                'Display the latest photo in the destination folder being monitored
                lblFileName.Text = findLatestPhotoInMonitorFolder(txtMonitorFolder.Text)
                ImgQuick.Image = Nothing
                ImgQuick.Invalidate()

            End If

        Catch ex As Exception
            MsgBox(ex.Message + vbCrLf + "In Sub: " + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    Private Sub cbShowLatestPhoto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbShowLatestPhoto.CheckedChanged
        Try
            displayLastPhoto()
        Catch ex As Exception
            MsgBox(ex.Message + vbCrLf + "In Sub: " + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub displayLastPhoto()
        Try
            ' Clearing first keeps the previous image from staying on screen when the new location
            ' fails.
            ImgQuick.Image = Nothing
            ImgQuick.ImageLocation = lblFileName.Text
        Catch ex As Exception
            ImgQuick.Image = Nothing
            ImgQuick.Invalidate()
        Finally
            ' Runs on every exit, including when no cursor change was made first.
            utlChangeCursor(cursorType.cursorDefault)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the full path of the newest file of any type in the top folder only, or "" when the
    ''' folder is empty, has no file newer than the cutoff, or cannot be read.
    ''' </summary>
    Public Function findLatestPhotoInMonitorFolder(pFolder As String) As String

        Try
            ' This function looks for the latest photo in a monitored folder
            ' Record the time of the latest photo
            Dim dateLastPhoto As Date
            ' Cutoff is 1000 days before now; a file whose creation and write times are both older
            ' is never chosen.
            dateLastPhoto = Now.AddDays(-1000)
            Dim FileName As String
            FileName = ""
            Dim dirInfo As DirectoryInfo
            Dim files() As FileInfo
            dirInfo = New DirectoryInfo(pFolder)
            Dim searchOpt As SearchOption = SearchOption.TopDirectoryOnly
            files = dirInfo.GetFiles("*.*", searchOpt)
            Dim infoFile As System.IO.FileInfo
            For Each infoFile In files
                ' Search for the highest DateValue
                If infoFile.CreationTime > dateLastPhoto Or infoFile.LastWriteTime > dateLastPhoto Then
                    dateLastPhoto = If(infoFile.CreationTime > infoFile.LastWriteTime, infoFile.CreationTime, infoFile.LastWriteTime)
                    'Located the latest photo 
                    FileName = infoFile.FullName
                End If
            Next

            Return FileName
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "In Sub: " & System.Reflection.MethodBase.GetCurrentMethod.Name)
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Children are rebuilt on every call, so selecting a node again refreshes it instead of adding
    ''' duplicates.
    ''' </summary>
    Public Sub PopulateNode(ByVal aNode As TreeNode, ByVal strDir As String)

        ' This code searches for folders contained in a particular folder.
        ' It places the folders found into the Subnodes collection of
        ' the selected node in the tree view control.
        Try
            ' The current TreeNode
            Dim tNode As TreeNode

            ' Only the folders are added to the node collection. Although the
            ' folders can get very large, the structure of the tree can grow
            ' infinitely deep. The nodes of the tree view are only populated
            ' once they have been expanded.

            ' The strDir parameter is used to describe the path to the
            ' folder to load into the node collection
            Dim intPos As Integer
            Dim Dirs As Integer

            ' Holds the number of directories
            Dim strDirs As String
            strDirs = "*.*"

            ' Change cursor to wait while loading the information 
            Me.Cursor = Cursors.WaitCursor

            ' Start with zero directories added
            Dirs = 0

            ' Remove the subnodes of an earlier selection
            aNode.Nodes.Clear()

            ' Search for folders contained in the selected folder
            For intPos = 0 To System.IO.Directory.GetDirectories(strDir).Length - 1

                ' Add the found directories to the Subnodes collection of
                ' the selected node.
                tNode = New TreeNode(System.IO.Directory.GetDirectories(strDir)(intPos).ToString, 1, 0)
                'Adds new node now found to the tree view
                aNode.Nodes.Add(tNode)
                Dirs = Dirs + 1 ' Used to keep track of the number of directories
            Next
            ' Show all new nodes found.
            aNode.Expand()
            Me.Cursor = Cursors.Arrow ' Reset the Cursor

        Catch ex As Exception
            MsgBox(ex.Message + vbCrLf + "In Sub: " + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub


    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

        ' Populate the node with the files in the selected folder when the folder is expanded.
        Try
            ' Temporary variable to hold the selected node name
            Dim strFile As String
            strFile = e.Node.Text ' Selected node
            ' Selecting a node both loads its subfolders and lists its files; node text that is
            ' not an existing folder does neither.
            If System.IO.Directory.Exists(e.Node.Text) Then ' Does the selected node exist?
                ' Populate the node with the files in the selected folder when the folder is expanded.
                PopulateNode(e.Node, strFile)

                ' Variable for getting the files in the selected node
                Dim directory1 As DirectoryInfo = New DirectoryInfo(e.Node.Text)
                getFiles(directory1)
            End If

        Catch ex As Exception
            MsgBox(ex.Message + vbCrLf + "In Sub: " + System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub


End Class
End Namespace
