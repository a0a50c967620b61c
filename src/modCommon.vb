Imports System.IO
Imports System.Net
Imports System.Text

''' <summary>
''' Shared helpers: text layout, dialogs, crash reports, data table columns, the import of data
''' files, e-mail and the date formats of modSecurity.
''' </summary>
Module modCommon

#Region "Text"
    ''' <summary> Joins the items with Delimiter, or with Separator when Delimiter is empty. </summary>
    Public Function ArrayBox(Of T)(ByVal Quoted As Boolean, ByVal Delimiter As String, ByVal StartIndex As Integer, ByVal Header As Boolean,
                                   ByVal Items As IEnumerable(Of T), ByVal Numbered As Boolean, ByVal Separator As String) As String
        Return String.Join(If(Delimiter = "", Separator, Delimiter), Items)
    End Function

    ''' <summary> A single name is one item. </summary>
    Public Function ArrayBox(ByVal Quoted As Boolean, ByVal Delimiter As String, ByVal StartIndex As Integer, ByVal Header As Boolean,
                             ByVal Item As String, ByVal Numbered As Boolean, ByVal Separator As String) As String
        Return Item
    End Function

    ''' <summary> One column: one value per line. </summary>
    Public Function ArrayBox(Of T)(ByVal Delimiter As String, ByVal Values As T(), ByVal Separator As String) As String
        Return String.Join(vbCrLf, Values)
    End Function

    ''' <summary> Columns side by side: line i holds value i of each column; short columns leave the field empty. </summary>
    Public Function ArrayBox(ByVal Delimiter As String, ByVal Columns As List(Of Double()), ByVal Header As Boolean, ByVal Separator As String) As String
        Dim Rows As Integer = If(Columns.Count = 0, 0, Columns.Max(Function(c) c.Length))
        Return String.Join(vbCrLf, Enumerable.Range(0, Rows).Select(Function(i) String.Join(If(Delimiter = "", Separator, Delimiter),
                                                                                         Columns.Select(Function(c) If(i < c.Length, CStr(c(i)), "")))))
    End Function

    ''' <summary> A numeric vector on one line. </summary>
    Public Function ArrayBox(ByVal Rounded As Boolean, ByVal Values() As Double, ByVal Separator As String) As String
        Return String.Join(Separator, Values)
    End Function

    Public Function ArrayBox(Of T)(ByVal Items As IEnumerable(Of T), ByVal Separator As String) As String
        Return String.Join(Separator, Items)
    End Function

    ''' <summary> A table: one line per row, its cells joined by Separator. </summary>
    Public Function ArrayBox(ByVal Table As String(,), ByVal Separator As String) As String
        Return String.Join(vbCrLf, Enumerable.Range(0, Table.GetLength(0)).Select(Function(r) String.Join(Separator, Enumerable.Range(0, Table.GetLength(1)).Select(Function(c) Table(r, c)))))
    End Function

    ''' <summary>
    ''' Pads Text with spaces to Width: "None" keeps it at the left, every other mode ("Right",
    ''' "Bottom", the default) right-aligns it. Longer text is kept whole.
    ''' </summary>
    Public Function SpaceAString(ByVal Text As String, ByVal Width As Integer, Optional ByVal Mode As String = "Right") As String
        If Mode = "None" Then Return Text.PadRight(Width)
        Return Text.PadLeft(Width)
    End Function

    Public Function SpaceAString(ByVal Value As Double, ByVal Width As Integer, Optional ByVal Mode As String = "Right") As String
        Return SpaceAString(CStr(Value), Width, Mode)
    End Function

    ''' <summary> Left-pads with zeros to Length; a MaxLength above 0 keeps only that many rightmost characters. </summary>
    Public Function Zero_A_String(ByVal Text As String, ByVal Length As Integer, ByVal MaxLength As Integer) As String
        Text = Text.PadLeft(Length, "0"c)
        If MaxLength > 0 AndAlso Text.Length > MaxLength Then Text = Text.Substring(Text.Length - MaxLength)
        Return Text
    End Function

    ''' <summary> The caption of a menu item without its access-key marker. </summary>
    Public Function RemMniHotLetter(ByVal Item As ToolStripItem) As String
        Return Item.Text.Replace("&", "")
    End Function

    Public Function RemCtrHotLetter(ByVal Ctrl As Control) As String
        Return Ctrl.Text.Replace("&", "")
    End Function

    ''' <summary> The elapsed time between two moments, in either order. </summary>
    Public Function GetTimeDifference(ByVal Time1 As Date, ByVal Time2 As Date, Optional ByVal Format As String = "Default") As String
        Return GetTimeDifference((Time2 - Time1).Duration, Format)
    End Function

    Public Function GetTimeDifference(ByVal Elapsed As TimeSpan, Optional ByVal Format As String = "Default") As String
        Return strModLanguage(61) & Elapsed.Duration.ToString("hh\:mm\:ss\.fff")
    End Function

    ''' <summary> The index of Item in Items, or -1. </summary>
    Public Function FindIndex(ByVal Item As String, ByVal Items As List(Of String), ByVal CaseSensitive As Boolean) As Integer
        Return Items.FindIndex(Function(s) String.Compare(s, Item, Not CaseSensitive) = 0)
    End Function

    Public Function isNumericArray(ByVal Values() As String) As Boolean
        Return Values.Length > 0 AndAlso Values.All(Function(v) IsNumeric(v))
    End Function

    ''' <summary> True when every value is the number 0 or 1. </summary>
    Public Function isNumericBoolean(ByVal Values() As String) As Boolean
        Return isNumericArray(Values) AndAlso Values.All(Function(v) CDbl(v) = 0 OrElse CDbl(v) = 1)
    End Function
#End Region

#Region "Data tables"
    ''' <summary> The leading filled cells of a column, up to the first empty one; Name receives the column's name. </summary>
    Public Function GetColumnAsStringArray(ByVal dt As DataTable, ByVal Index As Integer, Optional ByRef Name As String = Nothing,
                                           Optional ByVal Trimmed As Boolean = False, Optional ByVal StopAtEmpty As Boolean = True) As String()
        Name = dt.Columns(Index).ColumnName
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) r(Index)).TakeWhile(Function(v) Not IsDBNull(v) AndAlso v IsNot Nothing AndAlso CStr(v).Trim <> "").Select(Function(v) CStr(v)).ToArray
    End Function

    Public Function GetColumnAsDoubleArray(ByVal dt As DataTable, ByVal Index As Integer, Optional ByRef Name As String = Nothing,
                                           Optional ByVal Trimmed As Boolean = False, Optional ByVal StopAtEmpty As Boolean = True) As Double()
        Return GetColumnAsStringArray(dt, Index, Name).Select(Function(v) CDbl(v)).ToArray
    End Function

    ''' <summary> The leading filled cells of several columns, one after the other. </summary>
    Public Function GetColumnsAsStringArray(ByVal dt As DataTable, ByVal Indices() As Integer, Optional ByRef Names As List(Of String) = Nothing,
                                            Optional ByVal Trimmed As Boolean = False, Optional ByVal StopAtEmpty As Boolean = True) As String()
        Return Indices.SelectMany(Function(i) GetColumnAsStringArray(dt, i)).ToArray
    End Function

    ''' <summary> The names of the given columns, in the order given. </summary>
    Public Function GetColumnNamesOfDataTable(ByVal dt As DataTable, ByVal Indices() As Integer, ByVal AsGiven As Boolean) As List(Of String)
        Return Indices.Select(Function(i) dt.Columns(i).ColumnName).ToList
    End Function

    ''' <summary> Name itself when no column has it, else Name with the first free "_N" suffix from StartNumber. </summary>
    Public Function CheckForDuplicateColumnNameOnDatatable(ByVal dt As DataTable, ByVal Name As String, ByVal StartNumber As Integer) As String
        Dim NewName As String = Name
        Dim n As Integer = StartNumber
        While dt.Columns.Contains(NewName)
            NewName = Name & "_" & n
            n += 1
        End While
        Return NewName
    End Function

    Public Sub AppendWholeColumnToDatatable(ByVal dt As DataTable, ByVal Name As String, ByVal Values() As Double)
        AppendWholeColumnsToDatatable(Of Double)(dt, New List(Of String) From {Name}, New List(Of Double()) From {Values})
    End Sub

    ''' <summary> Adds one column per name with its values from the first row on, adding rows as needed. </summary>
    Public Sub AppendWholeColumnsToDatatable(Of T)(ByVal dt As DataTable, ByVal Names As List(Of String), ByVal Columns As List(Of T()))
        For c As Integer = 0 To Names.Count - 1
            Dim Column As DataColumn = dt.Columns.Add(CheckForDuplicateColumnNameOnDatatable(dt, Names(c), 1), GetType(T))
            For r As Integer = 0 To Columns(c).Length - 1
                If r >= dt.Rows.Count Then dt.Rows.Add(dt.NewRow)
                dt.Rows(r)(Column) = Columns(c)(r)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Imports data files into the table bound to the grid: tab-separated RecC/txt, comma-separated
    ''' csv and Excel files, the first row giving the column names. An empty path asks for the files.
    ''' Returns True when something was imported.
    ''' </summary>
    Public Function Importation_Wizard_To_DGV(ByVal FilePath As String, ByVal dgv As DataGridView, ByVal Filter As String) As Boolean
        Dim Files() As String = {FilePath}
        If FilePath = "" Then
            Using ofd As New OpenFileDialog With {.Filter = Filter, .Multiselect = True, .InitialDirectory = strDataDir}
                If ofd.ShowDialog <> DialogResult.OK Then Return False
                Files = ofd.FileNames
            End Using
        End If

        Dim Names As New List(Of String), Columns As New List(Of String())
        For Each strFile As String In Files
            Try
                Dim Rows As List(Of String()) = ReadDataFile(strFile)
                If Rows.Count = 0 Then
                    MsgBox(strModLanguage(57) & strFile, MsgBoxStyle.Exclamation)
                    Continue For
                End If
                For Column As Integer = 0 To Rows(0).Length - 1
                    Dim c As Integer = Column
                    Names.Add(Rows(0)(c))
                    Columns.Add(Rows.Skip(1).Select(Function(r) If(c < r.Length, r(c), "")).ToArray)
                Next
            Catch ex As Exception
                MsgBox(strModLanguage(56) & strFile & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
            End Try
        Next
        If Names.Count = 0 Then Return False

        Dim dt As DataTable = TryCast(dgv.DataSource, DataTable)
        If dt Is Nothing Then dt = New DataTable("VariablesDataset")
        dgv.DataSource = Nothing
        dt.Clear()
        dt.Columns.Clear()
        For c As Integer = 0 To Names.Count - 1
            Dim Cells() As String = Columns(c)
            Dim isNumericColumn As Boolean = Cells.All(Function(v) v.Trim = "" OrElse Double.TryParse(v, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Nothing))
            Dim Column As DataColumn = dt.Columns.Add(CheckForDuplicateColumnNameOnDatatable(dt, If(Names(c).Trim = "", "Column" & (c + 1), Names(c).Trim), 1), If(isNumericColumn, GetType(Double), GetType(String)))
            For r As Integer = 0 To Cells.Length - 1
                If r >= dt.Rows.Count Then dt.Rows.Add(dt.NewRow)
                If Cells(r).Trim <> "" Then dt.Rows(r)(Column) = If(isNumericColumn, CObj(Double.Parse(Cells(r), Globalization.CultureInfo.InvariantCulture)), Cells(r))
            Next
        Next
        BindTableToGrid(dgv, dt)
        Return True
    End Function

    ''' <summary> The rows of a data file as fields; trailing empty rows are dropped. </summary>
    Private Function ReadDataFile(ByVal FilePath As String) As List(Of String())
        Dim Rows As New List(Of String())
        Select Case Path.GetExtension(FilePath).ToLower
            Case ".xls", ".xlsx"
                Using stream As FileStream = File.Open(FilePath, FileMode.Open, FileAccess.Read), reader As ExcelDataReader.IExcelDataReader = ExcelDataReader.ExcelReaderFactory.CreateReader(stream)
                    While reader.Read
                        Rows.Add(Enumerable.Range(0, reader.FieldCount).Select(Function(i) If(reader.GetValue(i) Is Nothing, "",
                            If(TypeOf reader.GetValue(i) Is Double, CDbl(reader.GetValue(i)).ToString("R", Globalization.CultureInfo.InvariantCulture), reader.GetValue(i).ToString))).ToArray)
                    End While
                End Using
            Case ".csv"
                Rows = File.ReadAllLines(FilePath).Select(Function(l) l.Split(","c).Select(Function(f) f.Trim(""""c)).ToArray).ToList
            Case Else
                Rows = File.ReadAllLines(FilePath).Select(Function(l) l.Split(ControlChars.Tab).Select(Function(f) f.Trim(""""c)).ToArray).ToList
        End Select
        While Rows.Count > 0 AndAlso Rows.Last.All(Function(f) f.Trim = "")
            Rows.RemoveAt(Rows.Count - 1)
        End While
        Return Rows
    End Function

    ''' <summary>
    ''' Binds the table to the grid as every writer of the workspace does: CellSelect while binding,
    ''' every column NotSortable, then FullColumnSelect.
    ''' </summary>
    Public Sub BindTableToGrid(ByVal dgv As DataGridView, ByVal dt As DataTable)
        dgv.DataSource = Nothing
        dgv.SelectionMode = DataGridViewSelectionMode.CellSelect
        dgv.DataSource = dt
        For Each Column As DataGridViewColumn In dgv.Columns
            Column.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        dgv.SelectionMode = DataGridViewSelectionMode.FullColumnSelect
    End Sub
#End Region

#Region "Dialogs and windows"
    ''' <summary> Asks for one text. OK writes it to Value and returns True. </summary>
    Public Function TypeBox(ByVal Prompt As String, ByRef Value As String, ByVal MultiLine As Boolean, ByVal Title As String,
                            Optional ByVal b1 As Boolean = False, Optional ByVal b2 As Boolean = False, Optional ByVal MinValue As Decimal = -1D,
                            Optional ByVal MaxValue As Decimal = -1D, Optional ByVal b3 As Boolean = False, Optional ByVal b4 As Boolean = False,
                            Optional ByVal b5 As Boolean = False, Optional ByVal x As Integer = 0, Optional ByVal y As Integer = 0,
                            Optional ByVal CenterScreen As Boolean = True) As Boolean
        Using dlg As New dlgTypeBox(Prompt, Title, 0, -1D, -1D)
            dlg.txtValue1.Text = Value
            If dlg.ShowDialog <> DialogResult.OK Then Return False
            Value = dlg.txtValue1.Text
            Return True
        End Using
    End Function

    ''' <summary> Asks for one number between MinValue and MaxValue (-1, -1: any number). </summary>
    Public Function TypeBox(ByVal Prompt As String, ByRef Value As Decimal, ByVal Title As String, Optional ByVal MinValue As Double = -1,
                            Optional ByVal MaxValue As Double = -1, Optional ByVal x As Integer = 0, Optional ByVal y As Integer = 0,
                            Optional ByVal CenterScreen As Boolean = True) As Boolean
        Using dlg As New dlgTypeBox(Prompt, Title, 1, MinValue, MaxValue)
            dlg.ShowValue(dlg.txtValue1, Value)
            If dlg.ShowDialog <> DialogResult.OK Then Return False
            Value = dlg.Value1
            Return True
        End Using
    End Function

    ''' <summary> Asks for two numbers between MinValue and MaxValue (-1, -1: any numbers). </summary>
    Public Function TypeBox(ByVal Prompt As String, ByRef Value1 As Decimal, ByRef Value2 As Decimal, ByVal MultiLine As Boolean, ByVal Title As String,
                            Optional ByVal MinValue As Double = -1, Optional ByVal MaxValue As Double = -1, Optional ByVal x As Integer = 0,
                            Optional ByVal y As Integer = 0, Optional ByVal CenterScreen As Boolean = True) As Boolean
        Using dlg As New dlgTypeBox(Prompt, Title, 2, MinValue, MaxValue)
            dlg.ShowValue(dlg.txtValue1, Value1)
            dlg.ShowValue(dlg.txtValue2, Value2)
            If dlg.ShowDialog <> DialogResult.OK Then Return False
            Value1 = dlg.Value1
            Value2 = dlg.Value2
            Return True
        End Using
    End Function

    ''' <summary>
    ''' Writes the exception to a crash file in the program's crash folder and, when asked, tells
    ''' the user through frmCrashLog. It never throws.
    ''' </summary>
    Public Sub CreateCrashFile(ByVal ex As Exception, Optional ByVal ShowCrash As Boolean = False, Optional ByVal Text As String = "",
                               Optional ByVal Style As MsgBoxStyle = MsgBoxStyle.Exclamation)
        Try
            Directory.CreateDirectory(strCrashFolder)
            Dim CrashFile As String = strCrashFolder & "Crash " & Now.ToString("yyyy-MM-dd HH.mm.ss.fff") & ".txt"
            Dim Report As String = My.Application.Info.Title & " " & My.Application.Info.Version.ToString & vbCrLf & Now.ToString & vbCrLf & Text & vbCrLf & ex.ToString
            File.WriteAllText(CrashFile, Report)
            If ShowCrash Then
                Using frm As New frmCrashLog(CrashFile, Report, ex.Message)
                    frm.ShowDialog()
                End Using
            End If
        Catch
        End Try
    End Sub

    Public Sub ShowForm(ByVal frm As Form, ByVal Owner As Form, ByVal Maximized As Boolean, ByVal x As Integer, ByVal y As Integer)
        If Owner IsNot Nothing Then frm.Owner = Owner
        If Maximized Then frm.WindowState = FormWindowState.Maximized
        frm.Show()
    End Sub

    Public Sub ShowDialogForm(ByVal frm As Form, Optional ByVal Owner As Form = Nothing, Optional ByVal x As Integer = -1, Optional ByVal y As Integer = -1)
        frm.ShowDialog(Owner)
    End Sub

    ''' <summary> Closes the form at once when Prompt is empty, else only when the user answers Yes. </summary>
    Public Sub CloseForm(ByVal frm As Form, ByVal Prompt As String, ByVal Force As Boolean, ByVal o1 As Object, ByVal o2 As Object, ByVal o3 As Object, ByVal o4 As Object)
        If Prompt = "" OrElse MsgBox(Prompt, MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then frm.Close()
    End Sub

    ''' <summary> Fits the height of a sheet window to its grid, within the screen. </summary>
    Public Sub ResizeFormHeight(ByVal frm As frmDataGridView)
        With frm.dgvDataGrid
            Dim GridHeight As Integer = .ColumnHeadersHeight + .Rows.Cast(Of DataGridViewRow).Sum(Function(r) r.Height) + SystemInformation.HorizontalScrollBarHeight + 4
            frm.Height = Math.Min(Screen.FromControl(frm).WorkingArea.Height, frm.Height - .Height + GridHeight)
        End With
    End Sub

    ''' <summary> Fits the width of a sheet window to its grid, within the screen. </summary>
    Public Sub ResizeFormWidth(ByVal frm As frmDataGridView)
        With frm.dgvDataGrid
            Dim GridWidth As Integer = .RowHeadersWidth + .Columns.Cast(Of DataGridViewColumn).Sum(Function(c) c.Width) + SystemInformation.VerticalScrollBarWidth + 4
            frm.Width = Math.Min(Screen.FromControl(frm).WorkingArea.Width, Math.Max(frm.MinimumSize.Width, frm.Width - .Width + GridWidth))
        End With
    End Sub

    Public Sub RestartApplication(Optional ByVal Arguments As String = "")
        Application.Restart()
    End Sub

    ''' <summary> The main window's texts built from its captions: its title and the tray text. </summary>
    Public Sub UpdateTexts(ByVal frm As frmMain)
        frm.Text = My.Application.Info.Title & " " & My.Application.Info.Version.ToString(3)
        frm.nicMain.Text = frm.Text
        frm.lblUnknownCmd.Visible = False
    End Sub
#End Region

#Region "Network"
    ''' <summary> True when the address answers at all. </summary>
    Public Function CheckInternetAvailability(ByVal Address As String) As Boolean
        Try
            Dim Request As WebRequest = WebRequest.Create(Address)
            Request.Timeout = 3000
            Request.GetResponse.Close()
            Return True
        Catch ex As WebException When ex.Response IsNot Nothing
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary> Sends a mail through the given host; False when it can't be sent. </summary>
    Public Function SendEmail(ByVal Body As String, ByVal isHtml As Boolean, ByVal MailFrom As String, ByVal Password As String, ByVal MailTo As String,
                              ByVal Host As String, ByVal Attachments() As String, ByVal SubjectPrefix As String, ByVal SSL As Boolean,
                              ByVal Async As Boolean, ByVal Port As Integer) As Boolean
        Try
            If MailFrom = "" OrElse MailTo = "" OrElse Host = "" Then Return False
            Using Message As New Mail.MailMessage(MailFrom, MailTo, SubjectPrefix & My.Application.Info.Title, Body),
                  Client As New Mail.SmtpClient(Host, Port) With {.EnableSsl = SSL, .Credentials = New NetworkCredential(MailFrom, Password)}
                Message.IsBodyHtml = isHtml
                For Each Attachment As String In Attachments
                    Message.Attachments.Add(New Mail.Attachment(Attachment))
                Next
                Client.Send(Message)
            End Using
            Return True
        Catch
            Return False
        End Try
    End Function
#End Region

#Region "Dates and hidden text"
    ''' <summary> A date written as hexadecimal day (2), month (2) and year (4). </summary>
    Public Function LoadHexDate(ByVal Text As String, ByVal DateFormat As String, ByVal Pattern As String) As Date
        Return Date.ParseExact(String.Format(Pattern, Convert.ToInt32(Text.Substring(0, 2), 16), Convert.ToInt32(Text.Substring(2, 2), 16),
                                             Convert.ToInt32(Text.Substring(4, 4), 16)), DateFormat, Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary> A date written as octal day (2), month (2) and year (5). </summary>
    Public Function LoadOctalDate(ByVal Text As String, ByVal DateFormat As String, ByVal Pattern As String) As Date
        Return Date.ParseExact(String.Format(Pattern, Convert.ToInt32(Text.Substring(0, 2), 8), Convert.ToInt32(Text.Substring(2, 2), 8),
                                             Convert.ToInt32(Text.Substring(4, 5), 8)), DateFormat, Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary> No cypher is applied in this build: the text is handed on unchanged. </summary>
    Public Function Cypher(ByVal Text As String, ByVal Level As Integer) As String
        Return Text
    End Function

    ''' <summary> No cypher is applied in this build: the text is handed on unchanged. </summary>
    Public Function DecypherToText(ByVal Text As String, ByVal Level As Integer) As String
        Return Text
    End Function
#End Region
End Module
