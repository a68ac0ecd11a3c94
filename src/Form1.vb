' Converts the Korean text in hangeul_input into a romanized or Vietnamese-style transcription and
' shows it in konglish_output. On load it finds and opens the password-protected Jet database and
' gives both text boxes the same Cut/Copy/Paste context menu. A conversion first collects the
' distinct Hangul syllables of the input. It then runs either a database lookup (ShowOleRS, first
' mode) or a per-character conversion (JamoTran, other modes) on a worker thread, which the UI
' thread joins at once. The Pub_ fields carry the inputs to the worker and its result or exception
' back, so they are set before Start and read only after Join.
Option Strict Off
Option Explicit On 
Public Class Form1

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
	End Sub

	''' <summary>
	''' The name is relative, so it resolves against the working directory unless Form1_Load
	''' replaces it with the file chosen in the dialog.
	''' </summary>
	Public MDB_Path As String = "romaja.mdb"
    '''''''''''''''''''''''''''''''''''''''''''''''''''''
    'Database path for Romaja Vietnamese dictionary file
    '''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public OleDbConnection1 As System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' These fields pass data between convert_button_Click and the worker threads: the click
    ''' handler fills the inputs, and the worker writes Pub_Konglish_Str or Pub_Error, which the
    ''' click handler reads after Join.
    ''' </summary>
    Public Pub_Konglish_Str As String = String.Empty
    Public Pub_mmSQL As String
    Public Pub_kInput As String
    Public Pub_mHyphens As Boolean
    Public Pub_mMode As String
    ''' <summary>
    ''' Holds the sorted distinct syllables from Create_Empty_Hangeul_WordList; ShowOleRS binds them
    ''' as query parameters in this order.
    ''' </summary>
    Public Pub_mHanArray As ArrayList
    Public Pub_Error As Exception

	Private Sub about_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles about_button.Click
		Dim f As New Form2
		f.ShowDialog()
	End Sub

	''' <summary>
	''' Shared handler for every item in the input box's context menu; it dispatches on the item's
	''' caption, so the Case labels must match the captions created in Form1_Load exactly.
	''' </summary>
	Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim i As String = CType(sender, MenuItem).Text

		Select Case i
			Case "Cut"
				hangeul_input.Cut()
			Case "Copy"
				hangeul_input.Copy()
			Case "Paste"
				hangeul_input.Paste()
			Case "Delete"
				hangeul_input.SelectedText = ""
			Case "Clear All"
				hangeul_input.Clear()
			Case "Select All"
				hangeul_input.SelectAll()
		End Select
	End Sub

	''' <summary>
	''' Same caption dispatch as menuItem1_Click, but acting on konglish_output.
	''' </summary>
	Private Sub menuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim i As String = CType(sender, MenuItem).Text

		Select Case i
			Case "Cut"
				konglish_output.Cut()
			Case "Copy"
				konglish_output.Copy()
			Case "Paste"
				konglish_output.Paste()
			Case "Delete"
				konglish_output.SelectedText = ""
			Case "Clear All"
				konglish_output.Clear()
			Case "Select All"
				konglish_output.SelectAll()
		End Select
	End Sub


	Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Dir returns the file name when romaja.mdb exists in the current directory; otherwise the
        ' user picks the database file.
        If Dir("romaja.mdb") <> "romaja.mdb" Then
            OpenFileDB.ShowDialog()
            MDB_Path = OpenFileDB.FileName
        End If

        OleDbConnection1 = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & MDB_Path & ";Jet OLEDB:Database Password=" & "DB_PASSWORD_PLACEHOLDER")

        ' A failed open shows a message and exits the application, so later handlers can assume
        ' the connection object exists.
        Try
            OleDbConnection1.Open()
        Catch ex As Exception
            MessageBox.Show("Database Error!", "Hangeul2Konglish")
            OleDbConnection1.Close()
            Application.Exit()
        End Try

        ' Setting the index raises vmode_SelectedIndexChanged while the connection is open, which
        ' clicks convert; that click returns at once because the input is still empty.
        vmode.SelectedIndex = 0

		vmode_tip.SetToolTip(vmode, "Xuất ra phiên âm tiếng Việt thay vì Konglish")
		vmode_tip.SetToolTip(showhyphens, "Hiện dấu cách giữa các từ (dễ đọc)")

		' MENU FOR HANGEUL INPUT
		Dim menuItem1 As New MenuItem("Cut")
		' Each item's caption doubles as its command key in menuItem1_Click; the "-" entry adds a
		' separator.
		hangeul_field.MenuItems.Add(menuItem1)
		AddHandler menuItem1.Click, AddressOf Me.menuItem1_Click

		Dim menuItem2 As New MenuItem("Copy")
		hangeul_field.MenuItems.Add(menuItem2)
		AddHandler menuItem2.Click, AddressOf Me.menuItem1_Click

		Dim menuItem5 As New MenuItem("Paste")
		hangeul_field.MenuItems.Add(menuItem5)
		AddHandler menuItem5.Click, AddressOf Me.menuItem1_Click

		Dim menuItem3 As New MenuItem("Delete")
		hangeul_field.MenuItems.Add(menuItem3)
		AddHandler menuItem3.Click, AddressOf Me.menuItem1_Click

		hangeul_field.MenuItems.Add("-")

		Dim menuItem7 As New MenuItem("Clear All")
		hangeul_field.MenuItems.Add(menuItem7)
		AddHandler menuItem7.Click, AddressOf Me.menuItem1_Click

		Dim menuItem9 As New MenuItem("Select All")
		hangeul_field.MenuItems.Add(menuItem9)
		AddHandler menuItem9.Click, AddressOf Me.menuItem1_Click

		' MENU FOR KONGLISH OUTPUT
		Dim menuItem1x As New MenuItem("Cut")
		' These items route to menuItem2_Click, so the same captions act on the output box.
		konglish_field.MenuItems.Add(menuItem1x)
		AddHandler menuItem1x.Click, AddressOf Me.menuItem2_Click

		Dim menuItem2x As New MenuItem("Copy")
		konglish_field.MenuItems.Add(menuItem2x)
		AddHandler menuItem2x.Click, AddressOf Me.menuItem2_Click

		Dim menuItem5x As New MenuItem("Paste")
		konglish_field.MenuItems.Add(menuItem5x)
		AddHandler menuItem5x.Click, AddressOf Me.menuItem2_Click

		Dim menuItem3x As New MenuItem("Delete")
		konglish_field.MenuItems.Add(menuItem3x)
		AddHandler menuItem3x.Click, AddressOf Me.menuItem2_Click

		konglish_field.MenuItems.Add("-")

		Dim menuItem7x As New MenuItem("Clear All")
		konglish_field.MenuItems.Add(menuItem7x)
		AddHandler menuItem7x.Click, AddressOf Me.menuItem2_Click

		Dim menuItem9x As New MenuItem("Select All")
		konglish_field.MenuItems.Add(menuItem9x)
		AddHandler menuItem9x.Click, AddressOf Me.menuItem2_Click
	End Sub

	Private Sub convert_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles convert_button.Click
		' With empty input the output is left unchanged.
		If hangeul_input.Text.Length < 1 Then Exit Sub

		' The controls are re-enabled after the Try block even on failure, because the Catch
		' handles every exception.
		convert_button.Enabled = False
        showhyphens.Enabled = False
        vmode.Enabled = False

        Dim mCall As Boolean
        ' The combo box index picks the mode name: index 0 is queried as a database column, and
        ' indexes 1 to 3 go to JamoTran, which matches them by name.
        Dim mrsMode(4) As String
        mrsMode(0) = "char_wo"
        mrsMode(1) = "char_ro"
        mrsMode(2) = "char_mr"
        mrsMode(3) = "char_vi"

        Dim mode As Integer = vmode.SelectedIndex
        mCall = showhyphens.Checked

        Try
            Pub_Konglish_Str = String.Empty
            Pub_Error = Nothing

            Pub_kInput = hangeul_input.Text
            Pub_mHyphens = mCall
            Pub_mMode = mrsMode(mode)

            Dim objList As ArrayList = Create_Empty_Hangeul_WordList(hangeul_input.Text)

            If mode = 0 Then
                Dim strhanlist As String = "''"
                ' Makes one positional placeholder per distinct syllable, e.g. three syllables
                ' give "?,?,?"; with none, the list is '' so no rows return and the input passes
                ' through unchanged.
                If objList.Count > 0 Then strhanlist = Join(Enumerable.Repeat("?", objList.Count).ToArray, ",")

                Pub_mHanArray = objList
                Pub_mmSQL = "SELECT ko_char, " & mrsMode(mode) & " AS trans FROM romaja WHERE ko_char IN (" & strhanlist & ")"
                ' Join blocks the UI thread until the worker has set Pub_Konglish_Str or Pub_Error.
                Dim Thread As New System.Threading.Thread(AddressOf ShowOleRS)
                Thread.Start()
                Thread.Join()
            Else
                Pub_mHanArray = objList
                Dim objThread As New System.Threading.Thread(AddressOf JamoTran)
                objThread.Start()
                objThread.Join()
            End If

            ' Worker exceptions cannot propagate across threads, so they are stored in Pub_Error
            ' and rethrown here to reach the common Catch.
            If Pub_Error IsNot Nothing Then Throw Pub_Error
            konglish_output.Text = Pub_Konglish_Str
        Catch ex As Exception
            MsgBox("Can't convert!")
            konglish_output.Text = String.Empty
        End Try

		convert_button.Enabled = True
        showhyphens.Enabled = True
        vmode.Enabled = True
	End Sub

	' Take this input string and create a returning list that has only
	' the unique hangeul characters that need text translation.
	Private Function Create_Empty_Hangeul_WordList(ByVal szString As String) As ArrayList
		Dim objList As New ArrayList
		Dim szChar As String

		If szString.Length > 0 Then
            For i As Integer = 0 To szString.Length - 1
                szChar = szString.Chars(i)

                Try
                    Dim bHangeul As Boolean

                    ' The range &HAC00 to &HD7A3 is the Unicode precomposed Hangul syllable block;
                    ' other characters are never listed and stay in the output as typed.
                    If AscW(szChar) > &HABFF And AscW(szChar) < &HD7A4 Then
                        bHangeul = True
                    Else
                        bHangeul = False
                    End If


                    ' BinarySearch returns the index when found, or else the complement of the
                    ' insertion point. For example, with the list [가, 다] a search for 나 returns
                    ' -2, and Not -2 = 1, so 나 goes between them; the list stays sorted and has no
                    ' duplicates.
                    Dim bFound As Integer = objList.BinarySearch(szChar, New CaseInsensitiveComparer)

                    If bHangeul And bFound < 0 Then
                        objList.Insert(Not bFound, szChar)

                    End If
                Catch ex As ArgumentException
                  
                End Try
            Next
		End If

		Return objList
	End Function

	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Start OLE connection to database and return recordset
	' rs of the words to use for query. (ROMAJA table)
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub ShowOleRS()
		Dim objCmdThread As OleDb.OleDbCommand
        Dim objRS As OleDb.OleDbDataReader
        Dim kInput As String = Pub_kInput
        Dim mCall As Boolean = Pub_mHyphens
        Dim mmSQL As String = Pub_mmSQL
        Dim hanList As ArrayList = Pub_mHanArray

        ' OleDb binds ? placeholders by position, so parameters are added in hanList order, one
        ' per placeholder.
        objCmdThread = New OleDb.OleDbCommand(mmSQL, OleDbConnection1)
        For Each szHan As String In hanList
            objCmdThread.Parameters.AddWithValue("?", szHan)
        Next
        objCmdThread.CommandTimeout = 30 ' timeout in secs
        Try
            ' On failure the exception goes back through Pub_Error and Pub_Konglish_Str stays
            ' empty.
            objRS = objCmdThread.ExecuteReader
        Catch ex As Exception
            Pub_Error = ex
            Exit Sub
        End Try

		Dim strCharTerm As String = String.Empty

		If mCall = True Then
			strCharTerm = "-"
		End If

		Try
			' Each row replaces every occurrence of its syllable across the whole text, with the
			' hyphen appended when hyphens are on.
			While objRS.Read
				Dim strHanWord As String = objRS.GetString(0)
				Dim strRomWord As String = objRS.GetString(1) & strCharTerm
                kInput = kInput.Replace(strHanWord, strRomWord)
			End While
		Catch ex As Exception
			Pub_Error = ex
		Finally
			' The reader is closed even when a read fails; the partial text is still stored, but
			' the click handler rethrows Pub_Error and discards it.
			objRS.Close()
		End Try
		' Strips the hyphen before each space. For example, if the syllables of "가나 다" map to A, B
		' and C, the loop yields "A-B- C-" and this step gives "A-B C-".
		If mCall = True Then kInput = kInput.Replace("- ", " ")
		Pub_Konglish_Str = kInput
	End Sub

	''' <summary>
	''' Converts each distinct syllable without the database, taking its transcription from a
	''' QUANOZOHanJamoChar built from the character code, then applies the same replace-and-hyphen
	''' steps as ShowOleRS.
	''' </summary>
	Private Sub JamoTran()
        Dim i As Integer, mHan As String, CharObj As QUANOZOHanJamoChar
        Dim kInput As String = Pub_kInput
		Dim mCall As Boolean = Pub_mHyphens
		Dim mMode As String = Pub_mMode
        Dim toTran As ArrayList = Pub_mHanArray

        Dim strCharTerm As String = String.Empty
		If mCall = True Then strCharTerm = "-"

		For i = 0 To toTran.Count - 1
			mHan = toTran.Item(i)
			CharObj = New QUANOZOHanJamoChar(AscW(mHan))

            Dim mList As String
			' mMode here is char_ro, char_mr or char_vi, because mode 0 is routed to ShowOleRS.
			Select Case mMode
                Case "char_ro"
                    mList = CharObj.Roman_Ro
                Case "char_mr"
                    mList = CharObj.Roman_Mr
                Case "char_vi"
                    mList = CharObj.Roman_Vi
			End Select

            mList &= strCharTerm

            kInput = kInput.Replace(mHan, mList)
		Next


		If mCall = True Then kInput = kInput.Replace("- ", " ")
        Pub_Konglish_Str = kInput
	End Sub

    ''' <summary>
    ''' Re-runs the conversion with the new setting, but only while the connection is open.
    ''' </summary>
    Private Sub showhyphens_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles showhyphens.CheckedChanged
        If OleDbConnection1.State = ConnectionState.Open Then convert_button.PerformClick()
    End Sub

    Private Sub vmode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vmode.SelectedIndexChanged
        If OleDbConnection1.State = ConnectionState.Open Then convert_button.PerformClick()
    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The single connection stays open for the form's lifetime and is shared by every
        ' conversion; it is closed only here.
        OleDbConnection1.Close()
    End Sub
End Class
