Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading


''' <summary>
''' Form that saves the rows of three grids on the Parametri form to a semicolon-separated text
''' file, writes such a file back to a Modbus device one register at a time over a serial port,
''' browses drives and folders in a tree to pick paths, and moves the same file to and from an FTP
''' server.
''' </summary>
Public Class download

    Public seriale As String
    Public prog As String
    ''' <summary>
    ''' Shared by OPENSTARGATE, CLOSESTARGATE, the import loops and Carica_Tab_CTRL; it stays
    ''' Nothing until the first open, and each open replaces it with a new port object.
    ''' </summary>
    Dim serialPort As IO.Ports.SerialPort = Nothing
    Public CommandLine As String


    ''' <summary>
    ''' The button caption selects the action: "Scarica Parametri" exports the grids to a file,
    ''' "Importa Parametri" sends a file to the device, and any other caption does nothing.
    ''' </summary>
    Private Sub ButtonX1_Click(sender As Object, e As EventArgs) Handles ButtonX1.Click
        Dim nodo As Byte = My.Settings.indirizzo
        ' Modbus function code 16, Write Multiple Registers, used for every record sent by the
        ' import.
        Dim command As Byte = &H10
        Dim StartAddress As UShort
        Dim Values() As UShort

        If ButtonX1.Text = "Scarica Parametri" Then
            If TxtBx_Path.Text <> "" Then
                Dim riga As String
                Dim filePath As String
                Dim name_file As String

                ' Cancelling the InputBox returns an empty string, so the file is then named just
                ' ".txt" in the chosen folder.
                name_file = InputBox("Nome file (riferimento): ", "Riferimenti")
                filePath = TxtBx_Path.Text & "\" & name_file & ".txt"
                ' Whether or not the file already exists, an empty file is left at filePath, so
                ' the appending writer below holds only this export.
                If Not File.Exists(filePath) Then
                    Try
                        File.Create(filePath).Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Error...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try
                Else
                    File.Delete(filePath)
                    Try
                        File.Create(filePath).Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Error...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try
                End If
                Dim myFile As New IO.StreamWriter(filePath, True)
                ' Grids are written in a fixed order (Stato, Parametri, CtrRemoto), and the import
                ' replays lines in file order, so registers are written in this same order.
                For Each DataGridRow As DataGridViewRow In Parametri.StatoDgv.Rows()
                    ' Each line is "col0 ; col1: ; col2", for example "1000 ; Ora: ; 08:30"; split
                    ' on ";" this gives the fields "1000 ", " Ora: " and " 08:30", which is why
                    ' the import compares against "1000 " and "1008 " with a trailing space.
                    riga = DataGridRow.Cells(0).Value & " ; " & DataGridRow.Cells(1).Value & ": ; " & DataGridRow.Cells(2).Value
                    ' Cell values may carry CR/LF; removing them keeps one record per line, which
                    ' the line-by-line import depends on.
                    riga = Replace(riga, vbCrLf, "")
                    myFile.WriteLine(riga)
                Next

                'inserimento dati non ctrl originario
                For Each DataGridRow As DataGridViewRow In Parametri.ParametriDgv.Rows()
                    riga = DataGridRow.Cells(0).Value & " ; " & DataGridRow.Cells(1).Value & ": ; " & DataGridRow.Cells(2).Value
                    riga = Replace(riga, vbCrLf, "")
                    myFile.WriteLine(riga)
                Next

                'inserimwneto dati ctrl remoto
                For Each DataGridRow As DataGridViewRow In Parametri.CtrRemotoDgw.Rows()
                    riga = DataGridRow.Cells(0).Value & " ; " & DataGridRow.Cells(1).Value & ": ; " & DataGridRow.Cells(2).Value
                    riga = Replace(riga, vbCrLf, "")
                    myFile.WriteLine(riga)
                Next

                MsgBox("Creato il file txt nel percorso: " & filePath, MsgBoxStyle.Information, "Comunicazione")
                myFile.Close()
            Else
                MsgBox("Scegliere il percorso ", MsgBoxStyle.Critical, "Errore nel salvataggio")
            End If
        ElseIf ButtonX1.Text = "Importa Parametri" Then
            Dim PathFileParam As String
            ' In import mode the path box must hold a file, picked in the tree, while export mode
            ' treats the same box as a folder.
            PathFileParam = TxtBx_Path.Text
            If Not File.Exists(PathFileParam) Then
                MsgBox("Scegliere il file ", MsgBoxStyle.Critical, "Errore nell'importazione")
                Exit Sub
            End If

            Dim records As List(Of String) = New List(Of String)(File.ReadAllLines(PathFileParam))

            ' Now ouput the records count
            ProgressBar1.Maximum = records.Count
            ProgressBar1.Value = 0

            For Each record As String In records
                Dim campi() As String
                ' A line from the export yields three fields; a sent line with fewer than three
                ' fields fails when campi(2) is read.
                campi = record.Split(";")

                ' The first field is converted to a number for the comparison, so it must be
                ' numeric text; only addresses above 17 are sent, and "1008 " is excluded by text
                ' match. For example "12 " and "1008 " are skipped, while "1000 " is sent.
                If campi(0).Trim(""""c) > 17 And campi(0).Trim(""""c) <> "1008 " Then
                    ' The port is opened and closed again for every record sent; if opening fails,
                    ' the error box has already been shown and the import stops, keeping the
                    ' writes already made.
                    OPENSTARGATE()
                    If Not serialPort.IsOpen Then Exit Sub

                    ' The register address is the first field itself, converted to UShort.
                    StartAddress = campi(0).Trim(""""c)
                    ' Register 1000 holds a time written as hh:mm; the hour text (before the
                    ' colon) and the minute text (after it) each go through Module1.bitizzo, are
                    ' cut to their last 8 characters, joined hour first, and converted by
                    ' Module1.BinToInt into one register value.
                    If campi(0).Trim(""""c) = "1000 " Then
                        Dim VariableSET_TIME As String
                        Dim pos_separatore As Integer
                        Dim ore As Integer
                        Dim ore_bin As String
                        Dim minuti As Integer
                        Dim minuti_bin As String
                        Dim tot_byte As String
                        Dim tot_int As Integer

                        VariableSET_TIME = campi(2).Trim(""""c)
                        pos_separatore = VariableSET_TIME.IndexOf(":")
                        ' With no colon, IndexOf returns -1, so the minutes take the whole text
                        ' and the Left call below gets a length of -1, which throws.
                        minuti = Microsoft.VisualBasic.Right(VariableSET_TIME, Len(VariableSET_TIME) - (pos_separatore + 1))
                        minuti_bin = Module1.bitizzo(minuti)
                        minuti_bin = Microsoft.VisualBasic.Right(minuti_bin, 8)

                        ore = Microsoft.VisualBasic.Left(VariableSET_TIME, pos_separatore)
                        ore_bin = Module1.bitizzo(ore)
                        ore_bin = Microsoft.VisualBasic.Right(ore_bin, 8)

                        tot_byte = ore_bin & minuti_bin
                        tot_int = Module1.BinToInt(tot_byte)
                        ReDim Values(0)
                        Values(0) = tot_int
                    Else
                        ReDim Values(0)
                        ' Any other register takes the third field converted to UShort, so it must
                        ' be whole-number text from 0 to 65535, or the conversion throws.
                        Values(0) = campi(2).Trim(""""c)
                    End If

                    ' The one-element value array becomes the data bytes of the Modbus frame.
                    Dim data() As Byte = DataType.Word.ToByteArray(Values)
                    Dim msg() As Byte = WriteHoldingRegisters(nodo, command, StartAddress, data)
                    serialPort.Write(msg, 0, msg.Length)

                    ' Waits for and reads the device reply before the port is closed, ready for
                    ' the next record.
                    CLOSESTARGATE()
                End If
                ProgressBar1.Value = ProgressBar1.Value + 1
            Next

            MsgBox("File importato", MsgBoxStyle.Information)
        End If

    End Sub

    Private Sub ButtonX3_Click(sender As Object, e As EventArgs) Handles ButtonX3.Click
        Me.Hide()
        impostazioni.Show()
    End Sub

    ''' <summary>
    ''' The image list is filled before any node is added, because every node finds its icon by
    ''' image key.
    ''' </summary>
    Private Sub download_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        TV_ImgList.ImageSize = New Size(20, 20)
        Tv_Explorer.ImageList = TV_ImgList

        ' Add Special Folders & Generic Folders ImageList
        AddSpecialAndStandardFolderImages()

        ' Add Special System Root Nodes
        AddSpecialFolderRootNode(SpecialNodeFolders.Desktop)
        ' The enum values are cast to Environment.SpecialFolder, so only Desktop and MyDocuments
        ' become root nodes here.
        AddSpecialFolderRootNode(SpecialNodeFolders.MyDocuments)

        ' Add All System Drives Root Nodes
        AddDriveRootNodes()

    End Sub


    ''' <summary>
    ''' Each node's ImageKey is either a drive name such as "C:\", a folder name such as "Desktop",
    ''' "Folder", a full folder path or a file's key; this handler uses it to decide how to fill the
    ''' node.
    ''' </summary>
    Private Sub TV_Explorer_BeforeExpand(sender As Object, e As TreeViewCancelEventArgs) Handles Tv_Explorer.BeforeExpand

        ' A drive whose Name equals the key gives its IsReady value; for any other node no drive
        ' matches, so the result is False.
        Dim IsDriveReady = (From d As DriveInfo In DriveInfo.GetDrives()
                                  Where d.Name = e.Node.ImageKey
                            Select d.IsReady).FirstOrDefault()

        ' The node is filled from its Tag unless it is Desktop, or a key containing ":\" that is
        ' not a ready drive; such a key is still filled if it names an existing folder. Trace: a
        ' ready "C:\" gives False = False and is filled; an empty "D:\" is not a folder, so it
        ' falls to Cancel; "Folder" keys contain no ":\" and are filled.
        If ((e.Node.ImageKey = "Desktop" OrElse e.Node.ImageKey.Contains(":\")) AndAlso Not (IsDriveReady)) = False _
            OrElse Directory.Exists(e.Node.ImageKey) = True Then
            ' Removes the "Empty" placeholder, whose only role was to show the expand arrow.
            e.Node.Nodes.Clear()
            AddChildNodes(e.Node, e.Node.Tag.ToString())

        ElseIf e.Node.ImageKey = "Desktop" Then
            e.Node.Nodes.Clear()
            ' Add Public Desktop' Child Folders
            Dim CommonDesktopPath As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonDesktopDirectory)
            Dim DesktopPath As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            AddChildNodes(e.Node, DesktopPath)
            AddChildNodes(e.Node, CommonDesktopPath)

        Else
            ' Reached by any drive node that is not ready, not only optical drives.
            e.Cancel = True
            MessageBox.Show("The CD or DVD drive is empty.", "Drive Info...", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub

    ''' <summary>
    ''' Clearing on collapse and putting back a placeholder means every expand reads the disk again
    ''' and always shows current contents.
    ''' </summary>
    Private Sub TV_Explorer_AfterCollapse(sender As Object, e As TreeViewEventArgs) Handles Tv_Explorer.AfterCollapse
        e.Node.Nodes.Clear()
        e.Node.Nodes.Add("Empty")
    End Sub

    ''' <summary>
    ''' Node tags always hold a full path, so selecting a folder gives the export folder and
    ''' selecting a file gives the import file.
    ''' </summary>
    Private Sub TV_Explorer_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles Tv_Explorer.AfterSelect
        TxtBx_Path.Text = e.Node.Tag.ToString()
    End Sub

    ''' <summary>
    ''' Only files are opened with their associated program; folder paths fail File.Exists and are
    ''' ignored.
    ''' </summary>
    Private Sub TV_Explorer_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles Tv_Explorer.NodeMouseDoubleClick

        If e.Button = Windows.Forms.MouseButtons.Left AndAlso File.Exists(e.Node.Tag.ToString()) Then

            Try
                Process.Start(e.Node.Tag.ToString())
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Sub

    'System Special and Standard Folder ImageList
    Private Enum SpecialNodeFolders As Integer
        ''' <summary>
        ''' Each value equals the number of the Environment.SpecialFolder member of the same name,
        ''' so a value can be passed straight to Environment.GetFolderPath.
        ''' </summary>
        Desktop = 0  ' CSIDL.CSIDL_DESKTOP
        Favorites = 6  ' CSIDL.CSIDL_FAVORITES
        History = 34  'CSIDL.CSIDL_HISTORY
        MyDocuments = 5  'CSIDL.CSIDL_MYDOCUMENTS
        MyMusic = 13  'CSIDL.CSIDL_MYMUSIC
        MyPictures = 39  ' CSIDL.CSIDL_MYPICTURES
        MyVideos = 14  ' CSIDL.CSIDL_MYVIDEO
        Recent = 8  'CSIDL.CSIDL_RECENT
        UserProfile = 40  'CSIDL.CSIDL_PROFILE 
    End Enum

    ''' <summary>
    ''' The node's image key is the folder's display name, such as "Desktop", and that key is also
    ''' what TV_Explorer_BeforeExpand tests to pick the Desktop branch.
    ''' </summary>
    Private Sub AddSpecialFolderRootNode(ByVal SpecialFolder As SpecialNodeFolders)
        Dim FolderPath As String = Environment.GetFolderPath(SpecialFolder)
        Dim FolderName As String = Path.GetFileName(FolderPath)
        AddImageToImgList(FolderPath, FolderName)
        Dim RootNode As New TreeNode(FolderName)
        With RootNode
            .Tag = FolderPath
            .ImageKey = FolderName
            .SelectedImageKey = FolderName
            .Nodes.Add("Empty")
        End With
        Tv_Explorer.Nodes.Add(RootNode)

    End Sub

    ''' <summary>
    ''' Every drive gets a root node, ready or not; a drive that is not ready keeps its placeholder,
    ''' and expanding it is cancelled in TV_Explorer_BeforeExpand.
    ''' </summary>
    Private Sub AddDriveRootNodes()
        For Each _DriveInfo As DriveInfo In DriveInfo.GetDrives()
            AddImageToImgList(_DriveInfo.Name)
            Dim DriveNode As New TreeNode(_DriveInfo.Name)
            With DriveNode
                .Tag = _DriveInfo.Name
                .ImageKey = _DriveInfo.Name
                .SelectedImageKey = _DriveInfo.Name
                .Nodes.Add("Empty")
            End With
            Tv_Explorer.Nodes.Add(DriveNode)
        Next

    End Sub

    ''' <summary>
    ''' Adds the placeholder only when the folder has subfolders or files, so an empty folder shows
    ''' no expand arrow.
    ''' </summary>
    Private Sub AddCustomFolderRootNode(ByVal folderpath As String)
        If Directory.Exists(folderpath) = True Then
            Dim FolderName As String = New DirectoryInfo(folderpath).Name
            AddImageToImgList(folderpath)
            Dim FolderNode As New TreeNode(FolderName)
            With FolderNode
                .Tag = folderpath
                .ImageKey = folderpath
                .SelectedImageKey = folderpath
                If (Directory.GetDirectories(folderpath).Count > 0) OrElse (Directory.GetFiles(folderpath).Count > 0) Then
                    .Nodes.Add("Empty")
                End If
            End With
            Tv_Explorer.Nodes.Add(FolderNode)
        End If

    End Sub

    ''' <summary>
    ''' Folders come first and then files, and hidden entries are skipped; any error, for example a
    ''' folder that cannot be read, stops the listing, shows a message and keeps the nodes already
    ''' added.
    ''' </summary>
    Private Sub AddChildNodes(tn As TreeNode, DirPath As String)
        ' Add Child Folders
        ' Add Child Files
        Dim DirPathInfo As New System.IO.DirectoryInfo(DirPath)

        Try

            For Each _Directory As DirectoryInfo In DirPathInfo.GetDirectories()

                If (_Directory.Attributes And FileAttributes.Hidden) = 0 Then
                    Dim DirNode As New TreeNode(_Directory.Name)
                    With DirNode
                        .Tag = _Directory.FullName
                        ' Now Lets Check if the Image has been already added to the ImageList and if so
                        ' We will use it instead of the generic Folder Image.
                        If TV_ImgList.Images.Keys.Contains(_Directory.FullName) = True Then
                            .ImageKey = _Directory.FullName
                            .SelectedImageKey = _Directory.FullName

                        Else ' If The Folder Image is not Found then Use the Default or Generic Folder Image.
                            .ImageKey = "Folder"
                            .SelectedImageKey = "Folder"

                        End If

                        ' A placeholder so that the folder shows an expand arrow; it is replaced
                        ' when the folder is expanded.
                        .Nodes.Add("*Empty*")

                    End With
                    tn.Nodes.Add(DirNode)
                End If

            Next

            ' Add Child Files
            For Each _File As FileInfo In DirPathInfo.GetFiles()
                If (_File.Attributes And FileAttributes.Hidden) = 0 Then

                    ' The returned key is the lowercase extension for ordinary documents and the
                    ' full path for executables, shortcuts and files without an extension.
                    Dim ImageKeyname As String = AddImageToImgList(_File.FullName)

                    Dim FileNode As New TreeNode(_File.Name)
                    With FileNode
                        .Tag = _File.FullName
                        .ImageKey = ImageKeyname
                        .SelectedImageKey = ImageKeyname

                    End With
                    tn.Nodes.Add(FileNode)
                End If

            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the generic folder icon, taken from the ApplicationData folder and stored under the
    ''' key "Folder", then each special folder's icon under its full path, which AddChildNodes later
    ''' matches.
    ''' </summary>
    Private Sub AddSpecialAndStandardFolderImages()
        ' Add Generic Folders Icon to ImageList
        AddImageToImgList(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Folder")

        Dim SpecialFolderList As New List(Of Environment.SpecialFolder) From { _
            Environment.SpecialFolder.Desktop, _
            Environment.SpecialFolder.MyDocuments, _
            Environment.SpecialFolder.Favorites, _
            Environment.SpecialFolder.Recent, _
            Environment.SpecialFolder.MyMusic, _
            Environment.SpecialFolder.MyVideos, _
            Environment.SpecialFolder.Fonts, _
           Environment.SpecialFolder.History, _
            Environment.SpecialFolder.MyPictures, _
           Environment.SpecialFolder.UserProfile}

        ' Add to ImageList
        For Each _SpecialFolder As Environment.SpecialFolder In SpecialFolderList

            AddImageToImgList(Environment.GetFolderPath(_SpecialFolder))

        Next

    End Sub

    ' Adds File or Special Folder Icon to TV_ImgList & Returns the ImageKeyName
    Private Function AddImageToImgList(ByVal FullPath As String, Optional ByVal SpecialImageKeyName As String = "") As String
        ' A given special key wins; otherwise the key is the full path. For an existing file with
        ' an extension other than none, .exe, .lnk or .url the key becomes the extension, so
        ' "C:\a\Report.TXT" gives ".txt" and all .txt files share one image, while
        ' "C:\a\setup.exe" keeps its own icon under its path.
        Dim ImageKeyName As String = If(SpecialImageKeyName = "", FullPath, SpecialImageKeyName)
        Dim UseDefaultDocumentIcon As Boolean = False
        If ImageKeyName = FullPath AndAlso File.Exists(FullPath) = True Then
            Select Case Path.GetExtension(FullPath).ToLower()
                Case "", ".exe", ".lnk", ".url"
                    ' File Extensions that have Unique Icons saved Within the File Itself
                Case Else
                    ImageKeyName = Path.GetExtension(FullPath).ToLower()
                    UseDefaultDocumentIcon = True

            End Select
        End If
        ' Each key is loaded once; the extension key is passed to Iconhelper in place of the path
        ' when the shared document icon is used.
        If Not TV_ImgList.Images.Keys.Contains(ImageKeyName) Then
            TV_ImgList.Images.Add(ImageKeyName, Iconhelper.GetIconImage(If(UseDefaultDocumentIcon, ImageKeyName, FullPath), IconSizes.Large32x32))
        End If
        Return ImageKeyName

    End Function

    ''' <summary>
    ''' Builds a Modbus RTU Write Multiple Registers frame: slave address, function code, start
    ''' address high and low, register count high and low, byte count, data bytes, then CRC low and
    ''' high.
    ''' </summary>
    Private Function WriteHoldingRegisters(ByVal slaveAddress As Byte, ByVal functionCode As Byte, ByVal startAddress As UShort, ByVal values() As Byte) As Byte()

        ' Two bytes per register, so an even data length gives an exact count; 2 bytes gives 1
        ' register.
        Dim numOfReg As UShort = values.Length / 2  'each reg (2 bytes)
        ' The upper bound 8 + n gives 9 + n bytes: 7 header bytes, n data bytes and 2 CRC bytes;
        ' one register (n = 2) gives an 11-byte frame.
        Dim msg(7 + values.Length + 1) As Byte

        msg(0) = slaveAddress ' Address
        msg(1) = functionCode ' Function code for Write Holding registers
        ' Integer division and Mod split the address into bytes: 1000 (&H3E8) gives 3 and 232.
        msg(2) = startAddress \ &H100 ' bytes of 1000
        msg(3) = startAddress Mod &H100
        ' For a count of 1, 1/256 rounds to 0 when stored in a Byte, so the high byte is 0.
        msg(4) = numOfReg / &H100
        msg(5) = numOfReg Mod &H100
        ' The byte count is one Byte, so the data must not exceed 255 bytes.
        msg(6) = values.Length

        'Insert data
        Array.Copy(values, 0, msg, 7, values.Length)

        ' Calculate CRC
        Dim Checksum() As Byte = CRC(msg)

        ' The CRC was computed over every byte except the last two, and is stored low byte first
        ' as Modbus RTU requires.
        msg(msg.Length - 2) = Checksum(0)
        msg(msg.Length - 1) = Checksum(1)

        Return msg

    End Function

    ' write modbus crc
    Private Function CRC(data() As Byte) As Byte()

        Dim lCrcWord As UInt16 = &HFFFF
        Dim HighByte As Byte = &HF
        Dim LowByte As Byte = &HFF
        Dim LSB As Char

        Dim retBytes(1) As Byte

        ' Stops at Length - 3 so that the two trailing CRC slots of the frame are not included.
        For i = 0 To data.Length - 3

            lCrcWord = lCrcWord Xor data(i)

            For count = 0 To 7

                ' Keeps the bit about to be shifted out, as a character with code 0 or 1, to be
                ' tested after the shift.
                LSB = ChrW(lCrcWord And 1)

                lCrcWord = (lCrcWord >> 1) And &H7FFF

                If Convert.ToInt32(LSB) = 1 Then

                    lCrcWord = lCrcWord Xor &HA001
                End If
            Next
        Next

        HighByte = (lCrcWord >> 8) And &HFF
        LowByte = lCrcWord And &HFF

        retBytes(0) = LowByte
        retBytes(1) = HighByte
        Return retBytes

    End Function

    ''' <summary>
    ''' Opens the port named in My.Settings.seriale at 19200 baud, 8 data bits, no parity, one stop
    ''' bit; on failure it only shows the error, so callers test IsOpen before writing.
    ''' </summary>
    Private Sub OPENSTARGATE()

        Try

            serialPort = New IO.Ports.SerialPort(My.Settings.seriale, 19200, IO.Ports.Parity.None, 8, IO.Ports.StopBits.One)

            serialPort.Open()

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Waits 100 ms for the reply, and reads it only if more than 5 bytes have arrived, skipping
    ''' the first 3 bytes; with 8 bytes waiting, RxData has 9 elements and realData 5, copied from
    ''' index 3. The port is closed in every case.
    ''' </summary>
    Private Sub CLOSESTARGATE()
        Thread.Sleep(100)
        If serialPort.BytesToRead > 5 Then
            Dim RxData(serialPort.BytesToRead) As Byte

            serialPort.Read(RxData, 0, RxData.Length)

            Dim realData() As Byte
            ReDim realData(RxData.Length - 5)

            Array.Copy(RxData, 3, realData, 0, realData.Length)
            Dim vals() As Single = ClimaPDC.DataType.Real.ToArrayInverse(realData)

        End If

        serialPort.Close()

    End Sub


    'TELECONTROLLO GP TAB CTRL
    Private Sub Carica_Tab_CTRL()
        OPENSTARGATE()

        Dim nodo As Byte = My.Settings.indirizzo

        Dim command As Byte = &H3
        Dim StartAddress As UShort = &HBB8
        Dim NumOfReg As Integer = 7
        Dim msg() As Byte = ClimaPDC.Form1.ReadHoldingRegisters(nodo, command, StartAddress, NumOfReg)

        ClimaPDC.Form1.txtSendMsg.Text = ClimaPDC.Form1.DisplayValue(msg)
        serialPort.Write(msg, 0, msg.Length)

        Thread.Sleep(100)
        If serialPort.BytesToRead > 5 Then
            Dim RxData(serialPort.BytesToRead) As Byte
            serialPort.Read(RxData, 0, RxData.Length)

            'display serial RX data in hex
            ClimaPDC.Form1.txtReceiMsg.Text = ClimaPDC.Form1.DisplayValue(RxData)

            Dim realData() As Byte
            ' Sized Length - 4, so the copy runs from index 3 to the end of the read buffer.
            ReDim realData(RxData.Length - 5)

            Array.Copy(RxData, 3, realData, 0, realData.Length)
            Dim vals() As UInt16 = ClimaPDC.DataType.Word.ToArray(realData)

            ClimaPDC.Form1.txtResult.Text = String.Empty
            Dim count As Integer = 0
            Dim Contatore_row As Integer = 0
            For Each val As UInt16 In vals

                'inserisco i valori unitary in CTRL GP TAB CTRL (solo valore primo e secondo di registro) in form1.unitary datagrid

                ClimaPDC.Form1.txtResult.Text &= String.Format("{0}/", val)


                ' Only every second register is placed in the grid, one row per written value.
                If count Mod 2 = 0 Then

                    ClimaPDC.Form1.DataGridViewX4.Rows(Contatore_row).Cells(2).Value = String.Format("{0}" & vbCrLf, val)
                    Contatore_row = Contatore_row + 1
                End If
                count = count + 1
            Next
        End If
        serialPort.Close()

    End Sub


    ''' <summary>
    ''' Same export as the "Scarica Parametri" mode, but into the fixed file provascritto.txt in the
    ''' chosen folder, which is then uploaded to the FTP folder in My.Settings.serverftp.
    ''' </summary>
    Private Sub ButtonX2_Click(sender As Object, e As EventArgs) Handles ButtonX2.Click

        Dim riga As String
        Dim filePath As String

        'scrittura su file txt dei parametri CTRL ENABLE
        Dim nodo As Byte = My.Settings.indirizzo

        Dim command As Byte = &H10

        If TxtBx_Path.Text <> "" Then
            filePath = TxtBx_Path.Text & "\provascritto.txt"
            'salva nel percorso path
            If Not File.Exists(filePath) Then
                Try
                    File.Create(filePath).Dispose()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try
            Else
                File.Delete(filePath)
                Try
                    File.Create(filePath).Dispose()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error...", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try
            End If

            'inserimento dati STATO
            Dim myFile As New IO.StreamWriter(filePath, True)
            For Each DataGridRow As DataGridViewRow In Parametri.StatoDgv.Rows()
                riga = DataGridRow.Cells(0).Value & " ; " & DataGridRow.Cells(1).Value & ": ; " & DataGridRow.Cells(2).Value
                riga = Replace(riga, vbCrLf, "")
                myFile.WriteLine(riga)
            Next

            'inserimento dati non ctrl originario
            For Each DataGridRow As DataGridViewRow In Parametri.ParametriDgv.Rows()
                riga = DataGridRow.Cells(0).Value & " ; " & DataGridRow.Cells(1).Value & ": ; " & DataGridRow.Cells(2).Value
                riga = Replace(riga, vbCrLf, "")
                myFile.WriteLine(riga)
            Next

            'inserimwneto dati ctrl remoto
            For Each DataGridRow As DataGridViewRow In Parametri.CtrRemotoDgw.Rows()

                riga = DataGridRow.Cells(0).Value & " ; " & DataGridRow.Cells(1).Value & ": ; " & DataGridRow.Cells(2).Value
                riga = Replace(riga, vbCrLf, "")
                myFile.WriteLine(riga)
            Next


            MsgBox("Creato il file txt nel percorso: " & filePath, MsgBoxStyle.Information, "Comunicazione")
            ' The writer is closed before the upload, so FtpUploadFile reads the complete file.
            myFile.Close()
            If FtpUploadFile(filePath, My.Settings.serverftp & Path.GetFileName(filePath), "guest_user", "FTP_PASSWORD_PLACEHOLDER") Then
                MsgBox("finito upload")
            End If
        Else
            MsgBox("Scegliere il percorso ", MsgBoxStyle.Critical, "Errore nel salvataggio")
        End If

    End Sub

    ''' <summary>
    ''' Adds class style 512 (CS_NOCLOSE), which disables the Close command of the window.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim _Params As CreateParams = MyBase.CreateParams
            _Params.ClassStyle = _Params.ClassStyle Or 512
            Return _Params
        End Get
    End Property

    ''' <summary>
    ''' Downloads provascritto.txt from the FTP folder into the chosen folder and sends it to the
    ''' device like the "Importa Parametri" mode, with the same field and time rules.
    ''' </summary>
    Private Sub ButtonX4_Click(sender As Object, e As EventArgs) Handles ButtonX4.Click
        Dim nodo As Byte = My.Settings.indirizzo
        Dim command As Byte = &H10
        Dim StartAddress As UShort
        Dim Values() As UShort
        Dim filePath As String

        If TxtBx_Path.Text <> "" Then
            filePath = TxtBx_Path.Text & "\provascritto.txt"
            'salva nel percorso path
            If File.Exists(filePath) Then
                File.Delete(filePath)
                MsgBox("file simile trovato e cancellato")
            End If

            ' On failure FtpDownloadFile has already shown the error, so the import simply stops.
            If Not FtpDownloadFile(filePath, My.Settings.serverftp & Path.GetFileName(filePath), "guest_user", "FTP_PASSWORD_PLACEHOLDER") Then Exit Sub
            MsgBox("finito download")

            Dim records As List(Of String) = New List(Of String)(File.ReadAllLines(filePath))
            ProgressBar1.Maximum = records.Count
            ProgressBar1.Value = 0


            For Each record As String In records
                Dim campi() As String
                campi = record.Split(";")

                ' The threshold here is 19, not 17, so registers 18 and 19 are sent by the
                ' "Importa Parametri" mode but skipped by this one.
                If campi(0).Trim(""""c) > 19 And campi(0).Trim(""""c) <> "1008 " Then
                    OPENSTARGATE()
                    If Not serialPort.IsOpen Then Exit Sub

                    StartAddress = campi(0).Trim(""""c)
                    If campi(0).Trim(""""c) = "1000 " Then
                        Dim VariableSET_TIME As String
                        Dim pos_separatore As Integer
                        Dim ore As Integer
                        Dim ore_bin As String
                        Dim minuti As Integer
                        Dim minuti_bin As String
                        Dim tot_byte As String
                        Dim tot_int As Integer

                        VariableSET_TIME = campi(2).Trim(""""c)
                        pos_separatore = VariableSET_TIME.IndexOf(":")
                        minuti = Microsoft.VisualBasic.Right(VariableSET_TIME, Len(VariableSET_TIME) - (pos_separatore + 1))
                        minuti_bin = Module1.bitizzo(minuti)
                        minuti_bin = Microsoft.VisualBasic.Right(minuti_bin, 8)

                        ore = Microsoft.VisualBasic.Left(VariableSET_TIME, pos_separatore)
                        ore_bin = Module1.bitizzo(ore)
                        ore_bin = Microsoft.VisualBasic.Right(ore_bin, 8)

                        tot_byte = ore_bin & minuti_bin
                        tot_int = Module1.BinToInt(tot_byte)
                        ReDim Values(0)
                        Values(0) = tot_int
                    Else
                        ReDim Values(0)
                        Values(0) = campi(2).Trim(""""c)
                    End If

                    Dim data() As Byte = DataType.Word.ToByteArray(Values)
                    Dim msg() As Byte = WriteHoldingRegisters(nodo, command, StartAddress, data)
                    serialPort.Write(msg, 0, msg.Length)

                    CLOSESTARGATE()
                End If

                ProgressBar1.Value = ProgressBar1.Value + 1

            Next

            MsgBox("File importato", MsgBoxStyle.Information)
        Else
            MsgBox("Scegliere il percorso ", MsgBoxStyle.Critical, "Errore nel salvataggio")

        End If
    End Sub


    ''' <summary>
    ''' Sends the whole file, read into memory, with the FTP STOR command and the given credentials;
    ''' it returns True once all bytes are written to the request stream, and on any exception shows
    ''' the message and returns False.
    ''' </summary>
    Private Function FtpUploadFile(filetoupload As String, ftpuri As String, ftpusername As String, ftppassword As String) As Boolean
        Dim ftp As FtpWebRequest = DirectCast(WebRequest.Create(ftpuri), FtpWebRequest)
        Try
            ftp.Method = "STOR"
            ftp.Credentials = New NetworkCredential(ftpusername, ftppassword)

            Dim fileBytes As Byte() = File.ReadAllBytes(filetoupload)
            ftp.ContentLength = fileBytes.Length


            Using stream As Stream = ftp.GetRequestStream()
                stream.Write(fileBytes, 0, fileBytes.Length)
                stream.Close()


            End Using
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return False
        End Try


    End Function

    ''' <summary>
    ''' The transfer is made by My.Computer.Network.DownloadFile with the given credentials; any
    ''' exception is shown and turns into False.
    ''' </summary>
    Private Function FtpDownloadFile(filepathpc As String, ftpuri As String, ftpusername As String, ftppassword As String) As Boolean
        Dim ftp As FtpWebRequest = DirectCast(WebRequest.Create(ftpuri), FtpWebRequest)
        Try
            My.Computer.Network.DownloadFile(ftpuri, filepathpc, ftpusername, ftppassword)
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Refreshed on every activation so that a node number changed in the impostazioni form,
    ''' reached through ButtonX3, appears on return.
    ''' </summary>
    Private Sub download_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        LabelX16.Text = "Nodo Modbus: " & impostazioni.TextBoxX2.Text
    End Sub


End Class
