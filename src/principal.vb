' Splits one file into numbered piece files and joins such pieces back into one file. All of it
' runs inside a Windows Forms form on the UI thread. A split goes from OnFileLoad, which measures
' the source and proposes a piece size, through ButtonSplitFile_Click and Split, to metelehacha,
' which copies bytes into name.H01, name.H02 and so on, and then to SplitComplete, which writes
' the three-line name.H00 index. A join goes from OnJoin and LoadFile, which read that index into
' m_ToJoin, through Join and xPegame, which append each part to the target, and then to xPegame2.
' Both paths share the stream fields, m_ErrorMessage, the cancel flags and the m_Part/m_IPart
' counters, which must both be 1 when an operation starts.
Imports System.IO

Public Class principal

    ''' <summary>
    ''' Set by both cancel buttons. SplitComplete and xPegame2 use it to choose which message to
    ''' show, and clear it afterwards.
    ''' </summary>
    Private m_Cancel As Boolean
    ''' <summary>
    ''' Byte length measured when the source file is chosen. metelehacha compares it with the
    ''' current length so that it refuses to split a file that has changed since then.
    ''' </summary>
    Private m_FileSize As Long
    Private m_NumberOfParts As Integer
    ''' <summary>
    ''' Bytes per output piece, rounded up so the pieces cover the whole file. When splitting it is
    ''' shrunk for the last piece. When joining it is set to each part file's own length.
    ''' </summary>
    Private m_PieceSize As Long
    ''' <summary>
    ''' 1-based number of the piece being written or read. Together with m_IPart it marks a fresh
    ''' start: streams and folders are set up only while both are 1, and SplitComplete and xPegame2
    ''' set them back to 1.
    ''' </summary>
    Private m_Part As Integer = 1
    ''' <summary>
    ''' 1-based number of the block being copied within the current piece.
    ''' </summary>
    Private m_IPart As Integer = 1
    ''' <summary>
    ''' Lines of the loaded .H00 index: element 0 is the file name, 1 the part count and 2 the total
    ''' size, each passed through selrelia.de_Hex when used. The join path reads only elements 0 and
    ''' 1.
    ''' </summary>
    Private m_ToJoin(2) As String
    Private m_JoinFileName As String
    Private m_SplitFileName As String
    Private m_JoinFolder As String
    Private m_SplitFolder As String
    ''' <summary>
    ''' Output of the copy loops, written through BaseStream one byte at a time. The completion
    ''' routines close it.
    ''' </summary>
    Private m_StreamWriter As System.IO.StreamWriter
    ''' <summary>
    ''' Input of the copy loops, read through BaseStream, so no text decoding takes part in the
    ''' copy.
    ''' </summary>
    Private m_StreamReader As System.IO.StreamReader
    ''' <summary>
    ''' Block size of 5,242,880 bytes (5 × 1,048,576). The copy loops lower it for the last block of
    ''' a piece and restore it right after.
    ''' </summary>
    Private m_IPiece As Long = 5242880
    ''' <summary>
    ''' Number of blocks in the current piece, computed by ReturnNumberOfParts.
    ''' </summary>
    Private m_SmallParts As Integer

    ''' <summary>
    ''' Shared error slot. OnFileLoad, CreateFolder, Split, FileSave, OnJoin, LoadFile and Join
    ''' clear it when they begin, and a non-empty value after a step is how callers tell that the
    ''' step failed.
    ''' </summary>
    Private m_ErrorMessage As String

    ''' <summary>
    ''' Progress as a percentage. The bars turn it into a width, where 100 maps to 319.
    ''' </summary>
    Private xProgreso As Integer
    ''' <summary>
    ''' The flag that the split and join loops test before each part. Both cancel buttons set it.
    ''' </summary>
    Private xCancelar As Boolean

    ''' <summary>
    ''' Suffix of the most recent piece name, "H" followed by two digits.
    ''' </summary>
    Public xCola As String

    Private Sub principal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub



#Region " SPLIT FILE* "
    Private Sub ButtonBrowseSplitFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowseSplitFile.Click
        Dim xFile As New OpenFileDialog
        Dim xResult As DialogResult

        xFile.Title = "Seleccione archivo a cortar"
        xResult = xFile.ShowDialog()

        If xResult = DialogResult.OK Then
            ' OnFileLoad does all of the setup: folder proposal, size, default part count and
            ' piece size.
            OnFileLoad(xFile.FileName)
        End If
    End Sub

    Private Sub ButtonBrowseSplitFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowseSplitFolder.Click
        Dim xBrowse As New FolderBrowserDialog()
        Dim xResult As DialogResult

        xBrowse.ShowNewFolderButton = True
        xBrowse.Description = "En que carpeta se pondran las partes cortadas"
        xResult = xBrowse.ShowDialog()

        If xResult = DialogResult.OK Then
            ' Split reads the output folder from this box when a split begins.
            Me.TextBoxSplitFolder.Text = xBrowse.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Records the source path, proposes its directory as the output folder and measures the length
    ''' through a StreamReader's BaseStream without reading any data. It then resets the part count
    ''' to 2 and derives the piece size. If measuring fails, the error is shown but the piece
    ''' computation still runs with whatever m_FileSize holds.
    ''' </summary>
    Private Sub OnFileLoad(ByVal fileName As String)
        Dim pieceSize As Double

        Dim reader As System.IO.StreamReader = Nothing

        m_ErrorMessage = ""

        Try
            Me.TextBoxSplitFileName.Text = fileName
            m_SplitFileName = fileName

            ' UntilFind returns the text before the last separator. For "C:\file.bin" that gives
            ' "C:", which is shorter than 3, so a backslash is added to make the drive root "C:\".
            Me.TextBoxSplitFolder.Text = UntilFind(fileName, Path.DirectorySeparatorChar)
            If Me.TextBoxSplitFolder.Text.Length < 3 Then
                Me.TextBoxSplitFolder.Text &= "\"
            End If

            '* calcula el tamaño del archivo
            reader = New System.IO.StreamReader(fileName)
            m_FileSize = reader.BaseStream.Length()
            Me.TextTotal.Text = CStr(m_FileSize)
            Me.LabelSplitFileSize.Text = "File Size: " & m_FileSize.ToString("#,#") & " (" & FormatBytes(m_FileSize) & ")"

            '*************************************************

        Catch ex As OutOfMemoryException
            m_ErrorMessage = ex.Message
        Catch ex As IO.IOException
            m_ErrorMessage = ex.Message
        Catch ex As UnauthorizedAccessException
            m_ErrorMessage = ex.Message
        Catch ex As Security.SecurityException
            m_ErrorMessage = ex.Message
        Finally
            If Not (reader Is Nothing) Then
                reader.Close()
            End If
            ' The reader is closed in this Finally before any message is shown, so no handle stays
            ' open while the dialog waits.
            If Not String.IsNullOrEmpty(m_ErrorMessage) Then
                MessageBox.Show("No puedo calcular el tamaño del archivo: " & _
                                    vbCrLf & m_ErrorMessage, " Fabrikam Labs", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.statusLabel.Text = "www.fileaxe.example"
            End If
        End Try

        '* asume que se va a cortar al mínimo
        Me.NumericUpDownNumberOfParts.Value = 2
        ' A NumericUpDown raises ValueChanged only when its value actually changes, so the field
        ' is also set here in case the spinner already showed 2.
        m_NumberOfParts = 2
        '* Calcula el tamaño del hacha
        pieceSize = m_FileSize / m_NumberOfParts
        ' Ceiling division. For 1,000,001 bytes in 2 parts, 500,000.5 truncates to 500,000 and the
        ' remainder of 1 raises it to 500,001, giving pieces of 500,001 and 500,000 bytes.
        m_PieceSize = Math.Truncate(pieceSize)
        If m_FileSize Mod m_NumberOfParts <> 0 Then m_PieceSize += 1
        Me.TextBoxNumberOfBytesAfterSplit.Text = m_PieceSize.ToString()
        ' The text converts implicitly to the Decimal parameter of FormatBytes.
        Me.xSize.Text = FormatBytes(Me.TextBoxNumberOfBytesAfterSplit.Text)

        ' The minimum is 368,640 bytes (360 × 1024). A smaller file clears the fields, and a later
        ' click on the split button is then rejected because the file name box is empty.
        If m_FileSize < 1024 * 360 Then
            MessageBox.Show("El archivo debe medir mas de 360 KB., este mide " & _
                            FormatBytes(m_FileSize), " Fabrikam Labs", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.TimerMessage.Start()
            Me.statusLabel.Text = "www.fileaxe.example"
            Me.TextBoxSplitFileName.Text = ""
            Me.TextBoxSplitFolder.Text = ""
            Me.xSize.Text = ""
            Me.TextBoxNumberOfBytesAfterSplit.Text = ""
            Me.ButtonSplitFile.Enabled = True
        Else
            Me.ButtonSplitFile.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Returns the part of text before the last occurrence of separator, for example
    ''' "C:\Documents\balance" for the sample path, or "" when no separator is found. The Char
    ''' argument converts to String.
    ''' </summary>
    Private Shared Function UntilFind(ByVal text As String, ByVal separator As String) As String
        '* text = "C:\Documents\balance\LOGO.GIF"
        '* separator = "\"
        Dim index As Integer
        Dim result As String
        result = ""
        ' Starting at Length minus the separator length keeps Substring in range. Stopping at 1
        ' means a separator at position 0 is never matched.
        For index = text.Length - separator.Length To 1 Step -1
            If text.Substring(index, separator.Length) = separator Then
                result = text.Substring(0, index)
                Exit For
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Binary units, with two decimals in the current culture's format. Example: 1,572,864 gives
    ''' "1.50 MB". 0 to 1023 take the bytes branch, and only a negative value returns "". Callers pass
    ''' the piece-size text, which converts implicitly and must therefore be numeric.
    ''' </summary>
    Private Shared Function FormatBytes(ByVal bytes As Decimal) As String
        If bytes >= 1073741824 Then
            Return String.Format("{0:N2}", bytes / 1073741824) & " GB"
        ElseIf bytes >= 1048576 And bytes <= 1073741823 Then
            Return String.Format("{0:N2}", bytes / 1048576) & " MB"
        ElseIf bytes >= 1024 And bytes <= 1048575 Then
            Return String.Format("{0:N2}", bytes / 1024) & " KB"
        ElseIf bytes >= 0 And bytes <= 1023 Then
            Return String.Format("{0:N2}", bytes) & " bytes"
        End If

        Return ""
    End Function

    ''' <summary>
    ''' This makes the timer one-shot: 10 seconds after a Start, it puts the idle text back in both
    ''' status labels once, then stops.
    ''' </summary>
    Private Sub TimerMessage_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerMessage.Tick
        Me.statusLabel.Text = "www.fileaxe.example"
        Me.joinStatusLabel.Text = "www.fileaxe.example"
        Me.TimerMessage.Stop()
    End Sub

    ''' <summary>
    ''' Recomputes the piece size whenever the part count changes. For 1,000,000 bytes in 3 parts,
    ''' 333,333.33 truncates to 333,333, and the remainder of 1 raises it to 333,334, giving pieces
    ''' of 333,334, 333,334 and 333,332 bytes.
    ''' </summary>
    Private Sub NumericUpDownNumberOfParts_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownNumberOfParts.ValueChanged
        Dim pieceSize As Double

        If Me.NumericUpDownNumberOfParts.Value <> 0 Then
            ' The Decimal spinner value converts implicitly to Integer.
            m_NumberOfParts = Me.NumericUpDownNumberOfParts.Value

            If m_NumberOfParts < 2 Then
                m_NumberOfParts = 2
                ' Setting the spinner to 2 raises this handler again for 2. The outer call then
                ' continues with the same values.
                Me.NumericUpDownNumberOfParts.Value = 2
            End If

            '
            ' Calculate the size of each piece to split.
            '
            pieceSize = m_FileSize / m_NumberOfParts
            m_PieceSize = Math.Truncate(pieceSize)
            If m_FileSize Mod m_NumberOfParts <> 0 Then
                m_PieceSize += 1
            End If
            Me.TextBoxNumberOfBytesAfterSplit.Text = m_PieceSize.ToString()
            Me.xSize.Text = FormatBytes(Me.TextBoxNumberOfBytesAfterSplit.Text)

        Else
            ' When the part count is 0, the whole file is shown as the piece size.
            Me.TextBoxNumberOfBytesAfterSplit.Text = m_FileSize.ToString()
            Me.xSize.Text = FormatBytes(Me.TextBoxNumberOfBytesAfterSplit.Text)

        End If

    End Sub

    ''' <summary>
    ''' Starts a split only when the status label shows the idle text, which it does not while a
    ''' split is showing its progress messages, and only when every input is filled in and more than
    ''' one part is requested.
    ''' </summary>
    Private Sub ButtonSplitFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSplitFile.Click
        If Me.statusLabel.Text = "www.fileaxe.example" And _
            Not String.IsNullOrEmpty(Me.TextBoxSplitFileName.Text) And _
            Not String.IsNullOrEmpty(Me.TextBoxSplitFolder.Text) And _
            m_NumberOfParts > 1 And _
            Not String.IsNullOrEmpty(Me.TextBoxNumberOfBytesAfterSplit.Text) Then
            '-----------------------------------------------------------------------------------------------------------------------------
            If Convert.ToInt64(Me.TextBoxNumberOfBytesAfterSplit.Text) < 368640 Then
                MessageBox.Show("Tamaño de corte muy pequeño...", " Fabrikam Labs", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                '-----------------------------------------------------------------------------------------------------------------------------
            Else

                If CreateFolder(Me.TextBoxSplitFolder.Text) Then
                    ButtonCancelSplit.Enabled = True
                    ' Split runs to the end on the UI thread. Cancelling works only through the
                    ' DoEvents call inside the copy loop.
                    Split()
                End If
                '-----------------------------------------------------------------------------------------------------------------------------
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the folder exists, or when the user agrees to create it and it exists
    ''' afterwards. If the user answers No, it returns False without any message. Caught exceptions
    ''' are shown in the Finally block.
    ''' </summary>
    Private Function CreateFolder(ByVal folderPath As String) As Boolean
        Dim blnOK As Boolean = False
        Dim objFolder As IO.DirectoryInfo = Nothing
        Dim xResult As DialogResult

        m_ErrorMessage = ""

        If Not String.IsNullOrEmpty(folderPath) Then
            Try
                objFolder = New IO.DirectoryInfo(folderPath)

                If objFolder.Exists Then
                    blnOK = True
                Else
                    xResult = MessageBox.Show("Folder: " & folderPath & _
                                            " no existe, ¿Desea que lo cree?", _
                                            " Fabrikam Labs", _
                                            MessageBoxButtons.YesNo, _
                                            MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                    If xResult = System.Windows.Forms.DialogResult.Yes Then
                        objFolder.Create()

                        ' A new DirectoryInfo reads the folder's state again rather than relying
                        ' on the Exists value the earlier instance already looked up.
                        objFolder = New IO.DirectoryInfo(folderPath)
                        If objFolder.Exists Then
                            blnOK = True
                        Else
                            MessageBox.Show("Ruta no valida", " Fabrikam Labs", _
                                            MessageBoxButtons.OK, _
                                            MessageBoxIcon.Warning)
                            blnOK = False
                        End If
                    End If
                End If

            Catch ex As OutOfMemoryException
                m_ErrorMessage = ex.Message
            Catch ex As IO.IOException
                m_ErrorMessage = ex.Message
                blnOK = False
            Catch ex As UnauthorizedAccessException
                m_ErrorMessage = ex.Message
                blnOK = False
            Catch ex As Security.SecurityException
                m_ErrorMessage = ex.Message
                blnOK = False
            Finally
                If Not String.IsNullOrEmpty(m_ErrorMessage) Then
                    MessageBox.Show("No puedo crear el folder: " & _
                                        m_ErrorMessage, " Fabrikam Labs", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.statusLabel.Text = "www.fileaxe.example"
                End If
            End Try
        Else
            blnOK = False
        End If
        Return blnOK
    End Function

    ''' <summary>
    ''' Deletes earlier piece files, fixes the output folder once at the start, runs the copy in
    ''' metelehacha and reports any error that metelehacha left behind.
    ''' </summary>
    Private Sub Split()
        '------------------------------------------------------------------------------------------------------------------------------
        '* limpia pedazos .H00 al .HNN anteriores
        Dim partName As String
        Me.statusLabel.Text = "Limpiando cortes anteriores..."
        ' This builds names beside the source file, from .H00 up to the current part count, and
        ' passes each one to selrelia.elimina before any part is written.
        For part As Decimal = 0 To Me.NumericUpDownNumberOfParts.Value
            ' xRight keeps the last two characters of "0" plus the number: 3 gives "03" and 12
            ' gives "12". Only two digits are kept, so 100 gives "00".
            xCola = "H" & xRight("0" & part, 2)
            partName = m_SplitFileName & "." & xCola
            selrelia.elimina(partName)

        Next
        '* avisa si hay error
        m_ErrorMessage = ""
        Me.statusLabel.Text = "Metiendo hacha..."

        '* disable the split button to prevent conflicts
        If m_Part = 1 And m_IPart = 1 Then
            Me.ButtonSplitFile.Enabled = False
            m_SplitFolder = Me.TextBoxSplitFolder.Text
            '
            ' Remove the trailing backslash from the folder.
            '
            If m_SplitFolder.Length > 0 Then
                ' The trailing backslash is removed because metelehacha adds one when it builds
                ' each piece path. For example, "C:\" becomes "C:", and the first piece becomes
                ' "C:\name.H01".
                If m_SplitFolder.Substring(m_SplitFolder.Length - 1) = "\" Then
                    m_SplitFolder = m_SplitFolder.Substring(0, m_SplitFolder.Length - 1)
                End If
            End If
        End If


        metelehacha()

        '------------------------------------------------------------------------------------------------------------------------------
        '
        ' Update the display to the user if there was an error!
        '
        If Not String.IsNullOrEmpty(m_ErrorMessage) Then
            MessageBox.Show("No puedo cortar el archivo: " & _
                            vbCrLf & m_ErrorMessage, " Fabrikam Labs", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.statusLabel.Text = "www.fileaxe.example"
            Me.ButtonSplitFile.Enabled = True
        End If
        '------------------------------------------------------------------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Copies the source into m_NumberOfParts piece files in blocks of at most m_IPiece bytes and
    ''' moves the progress bar along. SplitComplete is called after the Try whatever the outcome, so
    ''' streams are always closed and the form is always reset.
    ''' </summary>
    Private Sub metelehacha()
        '------------------------------------------------------------------------------------------------------------------------------
        Me.miProgressBar.Width = 0
        Me.miProgressBar.Visible = True

        Dim j As Long, blockSize As Long

        '------------------------------------------------------------------------------------------------------------------------------
        Try
            '
            ' Now keep splitting the file.
            '
            If m_Part = 1 And m_IPart = 1 Then

                m_StreamReader = New System.IO.StreamReader(m_SplitFileName)


            End If
            '
            ' Keep going while the user hasnt cancelled and 
            ' while we havent reached the part # they want.
            '
            If m_StreamReader.BaseStream.Length = m_FileSize Then
                Do While (m_Part <= m_NumberOfParts) And (Not (xCancelar))
                    '
                    ' Make sure the last piece isnt too large.
                    '
                    If (m_Part * m_PieceSize) > m_FileSize Then
                        m_PieceSize = (m_FileSize - (((m_Part - 1) * m_PieceSize)))
                    End If
                    '
                    ' Create the output for each file and move on through the file.
                    '
                    If m_IPart = 1 Then
                        xCola = "H" & xRight("0" & m_Part.ToString(), 2)
                        ' Closes the previous piece before opening the next one. SplitComplete
                        ' closes the last writer.
                        If Not (Me.m_StreamWriter Is Nothing) Then Me.m_StreamWriter.Close()
                        ' Pieces go into the chosen folder, named after the source's file name
                        ' plus the suffix, for example name.ext.H01.
                        Me.m_StreamWriter = New System.IO.StreamWriter(m_SplitFolder & "\" & ReturnFileName(m_SplitFileName, Path.DirectorySeparatorChar) & "." & xCola)
                        m_SmallParts = ReturnNumberOfParts(m_PieceSize, m_IPiece)
                    End If

                    Do While m_IPart <= m_SmallParts
                        blockSize = m_IPiece
                        '* la ultima parte es siempre diferente
                        If (m_IPart * m_IPiece) > m_PieceSize Then
                            ' The last block of a piece is shorter, and blockSize restores the full
                            ' block size afterwards. Example: a 12,000,000-byte piece copies
                            ' 5,242,880, then 5,242,880, then 12,000,000 - 10,485,760 = 1,514,240 bytes.
                            m_IPiece = m_PieceSize - (((m_IPart - 1) * m_IPiece))
                        End If
                        For j = 0 To m_IPiece - 1
                            ' Copies byte by byte through the base streams, so the data is copied
                            ' unchanged.
                            m_StreamWriter.BaseStream.WriteByte(CByte(m_StreamReader.BaseStream.ReadByte()))
                        Next
                        m_IPiece = blockSize
                        ' Completed parts plus the share of the current part. With 3 parts, at
                        ' part 2 block 1 of 1: 100/3 + 100/1/3 = 66.67, which CInt rounds to 67,
                        ' and 67 × 319 / 100 gives a width of 214.
                        xProgreso = CInt(((m_Part - 1) * 100 / m_NumberOfParts) + ((m_IPart * 100) / (m_SmallParts) / m_NumberOfParts))
                        Me.miProgressBar.Width = CInt(xProgreso * 319 / 100)
                        Me.miProgressBar.Refresh()
                        m_IPart += 1
                    Loop
                    '** volver 1
                    m_IPart = 1
                    xProgreso = CInt(m_Part * 100 / m_NumberOfParts)
                    Me.miProgressBar.Width = CInt(xProgreso * 319 / 100)
                    Me.miProgressBar.Refresh()
                    '
                    ' Update progress and then move on to the next file part.
                    '
                    m_Part += 1

                    '
                    ' Give everyone else a chance to control the CPU, and allow cancel!
                    '
                    Application.DoEvents()
                Loop
                '
                ' If the user canceled, we clear the fields.
                '
                If (xCancelar) Then
                    Me.TextBoxSplitFileName.Text = ""
                    Me.TextBoxSplitFolder.Text = ""
                    Me.xSize.Text = ""
                    Me.TextBoxNumberOfBytesAfterSplit.Text = ""
                    Me.ButtonSplitFile.Enabled = True
                    Exit Try
                End If
                '
                ' Do the final update of the progress bar.
                '
                xProgreso = 100
                Me.miProgressBar.Width = CInt(xProgreso * 319 / 100)
                Me.miProgressBar.Refresh()
                Me.miProgressBar.Visible = False
                '------------------------------------------------------------------------------------------------------------------------------
            Else
                Me.statusLabel.Text = "El tamaño ha cambiado..."
                ' This text is shown by SplitComplete and again by Split after this method
                ' returns.
                m_ErrorMessage = "El tamaño ha cambiado..."
                Me.TimerMessage.Start()
                Me.statusLabel.Text = "www.fileaxe.example"
                Me.ButtonSplitFile.Enabled = True
                Me.ButtonCancelSplit.Enabled = False
            End If
            '------------------------------------------------------------------------------------------------------------------------------
        Catch ex As System.Reflection.TargetInvocationException
            m_ErrorMessage = ex.Message

            '
            ' something is disposed that is not supposed to yet!
            '
        Catch ex As System.ObjectDisposedException
            '
            ' System ran out of memory
            '
        Catch ex As System.OutOfMemoryException
            m_ErrorMessage = ex.Message

            '
            ' A reference is not setup correctly.
            '
        Catch ex As System.NullReferenceException
            '
            ' Array or variable out of bounds or doesnt exists
            '
        Catch ex As System.IndexOutOfRangeException
            m_ErrorMessage = ex.Message

            '
            ' file or network error!
            '
        Catch ex As IO.IOException
            m_ErrorMessage = ex.Message
        Catch ex As UnauthorizedAccessException
            '
            ' Trying to access a file you are not authorized for
            '
            m_ErrorMessage = ex.Message
        Catch ex As Security.SecurityException
            m_ErrorMessage = ex.Message
        End Try

        ' Always runs, after success, cancel or any caught exception.
        SplitComplete()

    End Sub

    ''' <summary>
    ''' Returns the text after the last separator, such as "LOGO.GIF" for the sample path, or ""
    ''' when there is none. Index + 1 assumes the separator is one character long.
    ''' </summary>
    Private Shared Function ReturnFileName(ByVal text As String, ByVal separator As String) As String
        '* text = "C:\Documents\balance\LOGO.GIF"
        '* separator = "\"
        Dim index As Integer
        Dim result As String
        result = ""
        For index = text.Length - separator.Length To 1 Step -1
            If text.Substring(index, separator.Length) = separator Then
                result = text.Substring(index + 1)
                Exit For
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Ceiling of size / pieceSize, and never less than 1, even for size 0. For 12,000,000 with
    ''' blocks of 5,242,880: 12,000,000 becomes 6,757,120 (count 2), then 1,514,240 (count 3), so it
    ''' returns 3. Exactly 10,485,760 returns 2.
    ''' </summary>
    Private Shared Function ReturnNumberOfParts(ByVal size As Long, ByVal pieceSize As Long) As Integer
        Dim x As Integer = 1

        Do While size > pieceSize
            size = size - pieceSize
            x += 1
        Loop

        Return x
    End Function

    ''' <summary>
    ''' Closes both streams and reports any error. On success it writes the .H00 index, then resets
    ''' the form and counters for another split. After an error or cancel it returns; otherwise it
    ''' ends the program.
    ''' </summary>
    Private Sub SplitComplete()
        '
        ' Close the streams.
        '
        If Not (m_StreamReader Is Nothing) Then
            m_StreamReader.Close()
        End If

        If Not (m_StreamWriter Is Nothing) Then
            m_StreamWriter.Close()
        End If
        '
        ' If there was an error then we let the 
        ' user know what happened.
        '
        If Not String.IsNullOrEmpty(m_ErrorMessage) Then
            MessageBox.Show("El hacha ha fallado: " &
                            vbCrLf & m_ErrorMessage, My.Application.Info.Title, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        '
        ' If everything worked and they didnt cancel, let them know.
        ' Otherwise, if they cancelled let them know that also.
        '
        If String.IsNullOrEmpty(m_ErrorMessage) And Not (m_Cancel) Then
            '
            ' Splitting is done!
            '
            Me.statusLabel.Text = "Archivo cortado!"
            Me.TimerMessage.Start()


            ' Archivo .H00 (indice), una linea por dato:
            ' linea 1 = nombre del archivo en hexa
            ' linea 2 = numero de partes en hexa
            ' linea 3 = tamaño total del archivo en hexa

            Dim xIndex(2) As String
            ' The order matters: OnJoin and Join read element 0 as the name and element 1 as the
            ' part count. TextTotal holds the size string set in OnFileLoad.
            xIndex(0) = selrelia.en_Hex(ReturnFileName(m_SplitFileName, Path.DirectorySeparatorChar))
            xIndex(1) = selrelia.en_Hex(m_NumberOfParts.ToString)
            xIndex(2) = selrelia.en_Hex(Me.TextTotal.Text)
            '

            Try
                ' The index goes into the same folder as the pieces, named after the source's file
                ' name with ".H00" added.
                FileSave(m_SplitFolder & "\" & ReturnFileName(m_SplitFileName, Path.DirectorySeparatorChar) & ".H00", xIndex)
                Me.statusLabel.Text = "Todo bien! archivo .H00 ha sido creado."
                Me.TimerMessage.Start()
            Catch ex As System.Reflection.TargetInvocationException
                m_ErrorMessage = ex.Message

                '
                ' System ran out of memory
                '
            Catch ex As System.OutOfMemoryException
                m_ErrorMessage = ex.Message

                '
                ' file or network error!
                '
            Catch ex As IO.IOException
                m_ErrorMessage = ex.Message
            Catch ex As UnauthorizedAccessException
                '
                ' Trying to access a file you are not authorized for
                '
                m_ErrorMessage = ex.Message
            Catch ex As Security.SecurityException
                m_ErrorMessage = ex.Message
            Finally
                If Not String.IsNullOrEmpty(m_ErrorMessage) Then
                    MessageBox.Show("No puedo crear el archivo: " & _
                                        vbCrLf & m_ErrorMessage, My.Application.Info.Title, _
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End Try

            '
            ' Otherwise, let them know the result of the cancellation.
            '
        End If
        If m_Cancel Then
            ' This message is soon replaced by the idle text set further down in this routine.
            Me.statusLabel.Text = "El corte fue cancelado."
            Me.TimerMessage.Start()
        End If
        '----------------------------------------------------------------------
        Me.ButtonSplitFile.Enabled = True
        Me.ButtonCancelSplit.Enabled = True
        Me.miProgressBar.Width = 0
        Me.miProgressBar.Visible = False
        '*****************************************************************************************
        Me.statusLabel.Text = "www.fileaxe.example"

        ' Reset so that the next Split and metelehacha call opens fresh streams and reads the
        ' folder again.
        m_Part = 1
        m_IPart = 1

        Me.TextBoxSplitFileName.Text = ""
        ' This may raise ValueChanged, which recomputes the piece size from the last m_FileSize.
        Me.NumericUpDownNumberOfParts.Value = 2
        Me.xSize.Text = ""
        Me.TextBoxSplitFolder.Text = ""
        Me.TextBoxNumberOfBytesAfterSplit.Text = ""
        ' After an error or a cancel the program stays open for another split.
        If Not String.IsNullOrEmpty(m_ErrorMessage) Or m_Cancel Then
            ' Both flags are cleared so that the next split's loop does not stop at once.
            xCancelar = False
            m_Cancel = False
            Exit Sub
        End If
        MessageBox.Show("El archivo fue cortado!", " Fabrikam Labs", _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Moves the main panel back into view and moves the split panel down to 400.
        Me.box_principal.Top = -2
        Me.box_cortar.Top = 400
        Me.Refresh()
        ' A split with no error or cancel ends the process, via Close and then End. The field
        ' resets above only show during this 7-second pause, which blocks the UI thread.
        System.Threading.Thread.Sleep(7000)
        Me.Close()
        End

    End Sub

    ''' <summary>
    ''' Writes each string as one line in a UTF-8 file, replacing any existing file, and shows any
    ''' error itself. Because it clears m_ErrorMessage first, the caller sees only this write's
    ''' result.
    ''' </summary>
    Private Sub FileSave(ByVal fileName As String, ByVal data() As String)
        Dim writer As System.IO.StreamWriter = Nothing
        Dim I As Integer

        m_ErrorMessage = ""

        If Not String.IsNullOrEmpty(fileName) Then
            Try
                writer = New System.IO.StreamWriter(fileName, False, System.Text.Encoding.UTF8)
                For I = 0 To data.Length - 1
                    writer.WriteLine(data(I))
                Next

            Catch ex As OutOfMemoryException
                m_ErrorMessage = ex.Message
            Catch ex As IO.IOException
                m_ErrorMessage = ex.Message
            Catch ex As UnauthorizedAccessException
                m_ErrorMessage = ex.Message
            Catch ex As Security.SecurityException
                m_ErrorMessage = ex.Message
            Finally
                If Not String.IsNullOrEmpty(m_ErrorMessage) Then
                    MessageBox.Show("No puedo grabar el archivo: " & _
                                        m_ErrorMessage, My.Application.Info.Title, _
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.statusLabel.Text = "www.fileaxe.example"
                End If
                If Not (writer Is Nothing) Then
                    writer.Close()
                End If
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Returns the last i characters of s, or s itself when it is not longer than i. For example,
    ''' "012" gives "12", "05" stays "05" and "" stays "".
    ''' </summary>
    Private Function xRight(ByVal s As String, ByVal i As Integer) As String
        If i < s.Length And s.Length >= 1 Then s = s.Substring(s.Length - i, i)
        Return s
    End Function

#End Region

#Region " JOIN FILE* "

    ''' <summary>
    ''' Sets both flags, lets pending events run, then clears m_Cancel again. The join loop relies
    ''' on xCancelar and sets m_Cancel itself when it stops.
    ''' </summary>
    Private Sub ButtonCancelJoin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancelJoin.Click
        Me.ButtonCancelJoin.Enabled = False
        Me.joinStatusLabel.Text = "Cancelando..."
        Me.TimerMessage.Start()
        m_Cancel = True
        xCancelar = True
        Application.DoEvents()
        m_Cancel = False
    End Sub

    Private Sub ButtonBrowseJoinFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowseJoinFile.Click
        Dim xFile As New OpenFileDialog
        Dim xResult As DialogResult

        xFile.Title = "Seleccione archivo a pegar"
        ' Only index files with the .H00 extension are offered.
        xFile.Filter = "Hacha file|*.H00;"
        xResult = xFile.ShowDialog()
        If xResult = DialogResult.OK Then
            OnJoin(xFile.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Loads the index, shows the name and part count taken from it and proposes the index's folder
    ''' as the destination. Only NullReference and IndexOutOfRange are caught here. For example, an
    ''' index with a single line fails at element 1, and the join button stays disabled.
    ''' </summary>
    Private Sub OnJoin(ByVal fileName As String)
        m_ErrorMessage = ""

        Try
            Me.TextBoxJoinFileName.Text = fileName
            m_JoinFileName = fileName
            ' Keeps the index's folder without a trailing separator. Join replaces this value with
            ' the destination box's text once it starts.
            m_JoinFolder = Path.GetDirectoryName(fileName)
            m_ToJoin = LoadFile(fileName)
            Me.LabelJoinFileName.Text = "File Name: " & selrelia.de_Hex(m_ToJoin(0))
            Me.LabelJoinNumberOfPieces.Text = "Numero de partes: " & selrelia.de_Hex(m_ToJoin(1))
            Me.TextBoxJoinFolder.Text = UntilFind(fileName, Path.DirectorySeparatorChar)
            If Me.TextBoxJoinFolder.Text.Length < 3 Then
                Me.TextBoxJoinFolder.Text &= "\"
            End If
        Catch ex As NullReferenceException
            m_ErrorMessage = ex.Message
        Catch ex As IndexOutOfRangeException
            m_ErrorMessage = ex.Message
        Finally
            If Not String.IsNullOrEmpty(m_ErrorMessage) Then
                MessageBox.Show("No puedo cargar el archivo... " & _
                                    m_ErrorMessage, " Fabrikam Labs", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.joinStatusLabel.Text = "www.fileaxe.example"
                Me.ButtonJoinFile.Enabled = False
            Else
                Me.ButtonJoinFile.Enabled = True
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Reads the index in two passes: the first counts the lines, and the second opens the file
    ''' again and reads exactly that many into an array. An empty file produces an empty array,
    ''' which OnJoin then fails to index.
    ''' </summary>
    Private Function LoadFile(ByVal fileName As String) As String()
        '-------------------------------------------------------------------------------------------------------------
        Dim xIndex As Integer = 0
        Dim reader As System.IO.StreamReader = Nothing
        Dim lines As String()
        lines = Nothing

        m_ErrorMessage = ""

        If Not String.IsNullOrEmpty(fileName) Then
            Try
                ' True lets the reader detect a byte-order mark, such as the UTF-8 one FileSave
                ' writes.
                reader = New System.IO.StreamReader(fileName, True)
                Do While reader.Peek() >= 0
                    reader.ReadLine()
                    xIndex += 1
                Loop


            Catch ex As OutOfMemoryException
                m_ErrorMessage = ex.Message
            Catch ex As IO.IOException
                m_ErrorMessage = ex.Message
            Catch ex As UnauthorizedAccessException
                m_ErrorMessage = ex.Message
            Catch ex As Security.SecurityException
                m_ErrorMessage = ex.Message
            Finally
                If Not String.IsNullOrEmpty(m_ErrorMessage) Then

                    MessageBox.Show("No puedo cargar el archivo " & m_ErrorMessage, _
                                    " Fabrikam Labs", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.joinStatusLabel.Text = "www.fileaxe.example"
                End If
                If Not (reader Is Nothing) Then
                    reader.Close()
                End If
            End Try
            '-------------------------------------------------------------------------------------------------------------
            Try
                reader = New System.IO.StreamReader(fileName, True)

                reader.BaseStream.Seek(0, SeekOrigin.Begin)
                ReDim lines(xIndex - 1)
                For xIndex = 0 To lines.Length - 1
                    lines(xIndex) = reader.ReadLine()
                Next
            Catch ex As OutOfMemoryException
                m_ErrorMessage = ex.Message
            Catch ex As IO.IOException
                m_ErrorMessage = ex.Message
            Catch ex As UnauthorizedAccessException
                m_ErrorMessage = ex.Message
            Catch ex As Security.SecurityException
                m_ErrorMessage = ex.Message
            Finally
                If Not String.IsNullOrEmpty(m_ErrorMessage) Then

                    MessageBox.Show("No puedo cargar el archivo " & m_ErrorMessage, _
                                    " Fabrikam Labs", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.joinStatusLabel.Text = "www.fileaxe.example"
                    Me.ButtonJoinFile.Enabled = False
                End If

                If Not (reader Is Nothing) Then
                    reader.Close()
                End If
                ' Enables the join button whatever happened. OnJoin sets its final state after
                ' this returns.
                Me.ButtonJoinFile.Enabled = True
            End Try
            '-------------------------------------------------------------------------------------------------------------
        End If
        '-------------------------------------------------------------------------------------------------------------
        Return lines
    End Function

    Private Sub ButtonBrowseJoinFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowseJoinFolder.Click
        ' If no index is loaded yet, it offers the file dialog by clicking that button in code.
        ' Otherwise the folder dialog opens at the index's folder.
        If String.IsNullOrEmpty(Me.TextBoxJoinFileName.Text) Then

            If MessageBox.Show("¿Desea seleccionar archivo a pegar?", _
                                " Fabrikam Labs", MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = _
                                System.Windows.Forms.DialogResult.Yes Then
                ButtonBrowseJoinFile.PerformClick()
            End If
        Else
            Dim xBrowse As New FolderBrowserDialog()
            Dim xResult As DialogResult

            xBrowse.SelectedPath = m_JoinFolder
            xBrowse.ShowNewFolderButton = True
            xBrowse.Description = "Indique donde se va a crear el archivo"
            xResult = xBrowse.ShowDialog()

            If xResult = DialogResult.OK Then
                Me.TextBoxJoinFolder.Text = xBrowse.SelectedPath
            End If
        End If

    End Sub

    Private Sub ButtonJoinFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonJoinFile.Click
        ' The same idle-label and filled-fields guard as the split button, followed by folder
        ' creation.
        If Me.joinStatusLabel.Text = "www.fileaxe.example" And _
            Not String.IsNullOrEmpty(Me.TextBoxJoinFileName.Text) And _
            Not String.IsNullOrEmpty(Me.TextBoxJoinFolder.Text) Then
            '-----------------------------------------------------------------------------------------------------------------------------
            If CreateFolder(Me.TextBoxJoinFolder.Text) Then
                ButtonCancelJoin.Enabled = True
                Join()
            End If
            '-----------------------------------------------------------------------------------------------------------------------------
        End If
    End Sub

    ''' <summary>
    ''' Fixes the destination folder with a trailing backslash, asks before overwriting an existing
    ''' joined file and then runs the copy in xPegame.
    ''' </summary>
    Private Sub Join()
        ' Used only for the file name shown in the overwrite prompt, so the folder it was built
        ' from does not matter.
        Dim xFileName As String = m_JoinFolder & "\" & selrelia.de_Hex(m_ToJoin(0))

        m_ErrorMessage = ""

        Me.joinProgressBar.Width = 0
        Me.joinProgressBar.Visible = True
        Me.joinStatusLabel.Text = "Pegando el archivo..."

        If (m_Part = 1) And (m_IPart = 1) Then
            '
            ' Disable the join button to prevent conflicts.
            '
            ButtonJoinFile.Enabled = False

            m_JoinFolder = TextBoxJoinFolder.Text

            ' The click handler has already made sure the destination box is not empty, so
            ' Substring stays in range.
            If m_JoinFolder.Substring(m_JoinFolder.Length - 1) <> "\" Then
                m_JoinFolder &= "\"
            End If
        End If

        ' This tests the joined file's path in the destination folder, where xPegame writes it.
        If IO.File.Exists(m_JoinFolder & selrelia.de_Hex(m_ToJoin(0))) Then
            Dim xResult As DialogResult

            xResult = MessageBox.Show("File: " & Path.GetFileName(xFileName) & _
                                        " existe, ¿Desea que lo sobre escriba?", My.Application.Info.Title, _
                                        MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            ' Declining clears the join fields and leaves. The counters are still 1 because
            ' nothing was copied.
            If xResult = Windows.Forms.DialogResult.No Then
                Me.joinStatusLabel.Text = "www.fileaxe.example"
                Me.TimerMessage.Start()
                Application.DoEvents()
                Me.ButtonJoinFile.Enabled = True
                Me.TextBoxJoinFileName.Text = ""
                Me.TextBoxJoinFolder.Text = ""
                Me.LabelJoinFileName.Text = "File Name:"
                Me.LabelJoinNumberOfPieces.Text = "Numero de partes:"
                Exit Sub
            End If
        End If

        xPegame()

        If Not String.IsNullOrEmpty(m_ErrorMessage) Then
            MessageBox.Show("No puedo unir el archivo " & _
                                vbCrLf & m_ErrorMessage, " Fabrikam Labs", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            joinStatusLabel.Text = "www.fileaxe.example"
            ButtonBrowseJoinFile.Enabled = True
        End If

    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Sub xPegame()
        ' Opens the joined file, reads the part count from the index, then appends each part file
        ' in turn, block by block, with a progress bar that only grows. xPegame2 runs after the
        ' Try whatever the outcome.
        Dim i As Long, blockSize As Long

        '------------------------------------------------------------------------------------

        Try
            ' An invalid name throws an IOException, which the catch below turns into
            ' m_ErrorMessage before any file is opened.
            Dim joinName As String = JoinedFileName()

            If (m_Part = 1) And (m_IPart = 1) Then

                m_StreamWriter = New System.IO.StreamWriter(m_JoinFolder & joinName)
                m_NumberOfParts = Convert.ToInt32(selrelia.de_Hex(m_ToJoin(1)))
            End If

            Do While (m_Part <= m_NumberOfParts) And (Not (xCancelar))
                If m_IPart = 1 Then

                    xCola = "H" & xRight("0" & m_Part.ToString, 2)

                    ' Parts are read from the index file's folder, where the split wrote them
                    ' beside it; the destination folder only takes the joined file.
                    If Not (m_StreamReader Is Nothing) Then m_StreamReader.Close()
                    m_StreamReader = New System.IO.StreamReader(Path.GetDirectoryName(m_JoinFileName) & "\" & joinName & "." & xCola)


                    ' Each part's own length sets how many bytes it contributes, so the joined
                    ' file is the parts laid end to end. The total size in the index is not
                    ' checked.
                    m_PieceSize = m_StreamReader.BaseStream.Length

                    m_SmallParts = ReturnNumberOfParts(m_PieceSize, m_IPiece)

                End If

                Do While m_IPart <= m_SmallParts
                    blockSize = m_IPiece
                    '* la ultima parte es siempre diferente
                    If (m_IPart * m_IPiece) > m_PieceSize Then
                        m_IPiece = m_PieceSize - (((m_IPart - 1) * m_IPiece))
                    End If
                    For i = 0 To m_IPiece - 1
                        m_StreamWriter.BaseStream.WriteByte(CByte(m_StreamReader.BaseStream.ReadByte()))
                    Next
                    m_IPiece = blockSize
                    xProgreso = CInt(((m_Part - 1) * 100 / m_NumberOfParts) + ((m_IPart * 100) / (m_SmallParts) / m_NumberOfParts))
                    '* join
                    If CInt(Int(xProgreso * 319 / 100)) > Me.joinProgressBar.Width Then
                        Me.joinProgressBar.Width = CInt(Int(xProgreso * 319 / 100))
                        Me.joinProgressBar.Refresh()
                    End If
                    m_IPart += 1
                Loop
                '*** volver 1
                m_IPart = 1

                m_Part += 1
                Application.DoEvents()
            Loop
            '------------------------------------------------------------------------------------
            If (xCancelar) Then
                m_Cancel = True
                ' Leaves past the full-width bar update; xPegame2 still runs and closes both
                ' streams.
                Exit Try
            End If

            ' 319 is the same full width that 100 percent gives in the split bar.
            Me.joinProgressBar.Width = 319
            Me.joinProgressBar.Refresh()
            '------------------------------------------------------------------------------------
        Catch ex As System.Reflection.TargetInvocationException
            m_ErrorMessage = ex.Message

            '
            ' something is disposed that is not supposed to yet!
            '
        Catch ex As System.ObjectDisposedException
            '
            ' System ran out of memory
            '
        Catch ex As System.OutOfMemoryException
            m_ErrorMessage = ex.Message

            '
            ' A reference is not setup correctly.
            '
        Catch ex As System.NullReferenceException
            '
            ' Array or variable out of bounds or doesnt exists
            '
        Catch ex As System.IndexOutOfRangeException
            m_ErrorMessage = ex.Message

            '
            ' file or network error!
            '
        Catch ex As IO.IOException
            m_ErrorMessage = ex.Message
        Catch ex As UnauthorizedAccessException
            '
            ' Trying to access a file you are not authorized for
            '
            m_ErrorMessage = ex.Message
        Catch ex As Security.SecurityException
            m_ErrorMessage = ex.Message
        End Try
        xPegame2()
    End Sub

    ''' <summary>
    ''' Checks the name read from the index before it is used as a path. It rejects an empty name,
    ''' any character invalid in a file name (which on Windows includes path separators, keeping the
    ''' file inside the destination folder), and "." or "..".
    ''' </summary>
    Private Function JoinedFileName() As String
        Dim name As String = selrelia.de_Hex(m_ToJoin(0))
        If String.IsNullOrEmpty(name) OrElse _
            name.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 OrElse _
            name = "." OrElse name = ".." Then
            Throw New IO.IOException("Nombre de archivo no valido: " & name)
        End If
        Return name
    End Function

    ''' <summary>
    ''' Closes both streams, reports any error and, after a 2-second pause, confirms success or
    ''' records a cancel. It then resets the join fields and counters and, on every path, closes the
    ''' form and ends the program.
    ''' </summary>
    Sub xPegame2()

        If Not (m_StreamReader Is Nothing) Then
            m_StreamReader.Close()
        End If

        If Not (m_StreamWriter Is Nothing) Then
            m_StreamWriter.Close()
        End If

        If Not String.IsNullOrEmpty(m_ErrorMessage) Then
            MessageBox.Show("El pegado ha fallado " & m_ErrorMessage, _
                            " Fabrikam Labs", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If

        Application.DoEvents()
        System.Threading.Thread.Sleep(2000)
        '-----------------------------------------
        '
        If String.IsNullOrEmpty(m_ErrorMessage) And Not (m_Cancel) Then
            MessageBox.Show("El archivo fue pegado!", " Fabrikam Labs", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            '
            ' Update the cancel status.
        ElseIf (m_Cancel) Then
            ' Replaced by the idle text a few lines below, so it is visible only if the UI
            ' repaints in between.
            Me.joinStatusLabel.Text = "La operación fue cancelada"
            Me.TimerMessage.Start()
            m_Cancel = False
        End If
        Me.joinStatusLabel.Text = "www.fileaxe.example"
        ButtonJoinFile.Enabled = True
        Me.ButtonCancelJoin.Enabled = True
        Me.TextBoxJoinFileName.Text = ""
        Me.TextBoxJoinFolder.Text = ""
        Me.LabelJoinFileName.Text = "File Name:"
        Me.LabelJoinNumberOfPieces.Text = "Numero de partes:"
        Me.joinProgressBar.Width = 0
        Me.joinProgressBar.Visible = False

        ' Reset as in SplitComplete, although the program ends shortly after.
        m_Part = 1
        m_IPart = 1

        Me.box_principal.Top = -2
        Me.box_pegar.Top = 400
        Me.Refresh()
        System.Threading.Thread.Sleep(7000)
        ' End follows Close, so the process stops here rather than waiting for the form's normal
        ' shutdown.
        Me.Close()
        End

    End Sub
#End Region

    ''' <summary>
    ''' metelehacha sees these flags after its DoEvents call, between one part and the next.
    ''' </summary>
    Private Sub ButtonCancelSplit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancelSplit.Click
        xCancelar = True
        m_Cancel = True
    End Sub




    ''' <summary>
    ''' Switches panels by position: 700 moves the main panel out of view and -2 brings the split
    ''' panel to the top.
    ''' </summary>
    Private Sub cmd_cortar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_cortar.Click
        Me.box_principal.Top = 700
        Me.box_cortar.Top = -2
    End Sub

    Private Sub cmd_pegar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_pegar.Click
        Me.box_principal.Top = 700
        ' Like the split button, but brings the join panel to the top.
        Me.box_pegar.Top = -2
    End Sub

End Class
