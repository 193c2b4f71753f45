Option Strict On
Option Explicit On

''' <summary>
''' Shared helpers for files, text boxes, list boxes and random numbers.
''' </summary>
Module CommonTasks

    ' Seeded once from the clock, so two runs of the program pick differently.
    Private ReadOnly Generator As New Random()

    ' Sequential_Get_Field walks this text one REC_DIV-separated field at a time.
    Private SequentialText As String = String.Empty
    Private SequentialPosition As Integer

    ' --------------------------------------------------------------
    ' -------------------------------------------------------------- System and files
    Public Function OSLoginUserName() As String
        OSLoginUserName = Environment.UserName
    End Function

    Public Function DirectoryExists(ByVal Path As String) As Boolean
        DirectoryExists = Directory.Exists(Path)
    End Function

    Public Sub CreateDirectory(ByVal Path As String)
        Directory.CreateDirectory(Path)
    End Sub

    Public Sub DeleteFile(ByVal Path As String)
        File.Delete(Path)
    End Sub

    ''' <summary>
    ''' Writes the file anew with Text.
    ''' </summary>
    Public Sub Save_DataTextFile(ByVal Path As String, ByVal Text As String)
        File.WriteAllText(Path, Text)
    End Sub

    ''' <summary>
    ''' The file's text, or no text when the file does not exist.
    ''' </summary>
    Public Function Read_DataTextFile(ByVal Path As String) As String
        If Not File.Exists(Path) Then Return String.Empty
        Read_DataTextFile = File.ReadAllText(Path)
    End Function

    ' --------------------------------------------------------------
    ' -------------------------------------------------------------- Fields
    ''' <summary>
    ''' How many REC_DIV-separated fields Text holds: "a|A|3|50||b|B|1|50|" has 10, no text has none.
    ''' </summary>
    Public Function Get_FieldCount(ByVal Text As String) As Integer
        If String_IsEmpty(Text) Then Return 0
        Get_FieldCount = Text.Split(CChar(REC_DIV)).Length
    End Function

    ''' <summary>
    ''' Setting the text starts the walk again at its first field.
    ''' </summary>
    Public WriteOnly Property Sequential_Get_Field_String() As String
        Set(ByVal Value As String)
            SequentialText = Value
            SequentialPosition = 0
        End Set
    End Property

    ''' <summary>
    ''' Each read gives the next field of Sequential_Get_Field_String.
    ''' </summary>
    Public Function Sequential_Get_Field() As String
        Dim EndPosition As Integer = SequentialText.IndexOf(REC_DIV, SequentialPosition, StringComparison.Ordinal)
        If EndPosition = -1 Then EndPosition = SequentialText.Length
        Sequential_Get_Field = SequentialText.Substring(SequentialPosition, EndPosition - SequentialPosition)
        SequentialPosition = EndPosition + 1
    End Function

    ' --------------------------------------------------------------
    ' -------------------------------------------------------------- Text
    Public Function rsvNL(ByVal Count As Integer) As String
        rsvNL = New String(CChar(vbLf), Count).Replace(vbLf, vbCrLf)
    End Function

    Public Function rsvTab(ByVal Count As Integer) As String
        rsvTab = New String(CChar(vbTab), Count)
    End Function

    Public Function String_IsEmpty(ByVal Text As String) As Boolean
        String_IsEmpty = Trim(Text) = String.Empty
    End Function

    ' --------------------------------------------------------------
    ' -------------------------------------------------------------- Controls
    Public Function Textbox_IsEmpty(ByVal Box As TextBox) As Boolean
        Textbox_IsEmpty = String_IsEmpty(Box.Text)
    End Function

    ''' <summary>
    ''' Focuses the box with its whole text selected, ready to be typed over.
    ''' </summary>
    Public Sub Textbox_HighlightText(ByVal Box As TextBox)
        Box.Focus()
        Box.SelectAll()
    End Sub

    Public Sub Listbox_RemoveItem(ByVal List As ListBox, ByVal Text As String)
        List.Items.Remove(Text)
    End Sub

    ' --------------------------------------------------------------
    ' -------------------------------------------------------------- Random
    ''' <summary>
    ''' A random whole number from Low to High, both included.
    ''' </summary>
    Public Function RandomNumber(ByVal Low As Integer, ByVal High As Integer) As Integer
        RandomNumber = Generator.Next(Low, High + 1)
    End Function

End Module
