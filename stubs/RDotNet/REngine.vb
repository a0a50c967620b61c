' RDotNet replacement for StatREC. It stands in for R.NET (RDotNet.dll), which embeds R.dll in the
' process and is not served here. Only the members StatREC calls are provided. Initialize starts
' Debian's R as one child process, "R --no-readline --vanilla --slave --interactive", and talks to
' it over its standard input and output:
' - every request is one line holding one R call whose arguments travel as hex bytes: doubles as
'   their 8 IEEE bytes (exact, NA/NaN/Inf included), strings and code as UTF-8. R reads console
'   lines of up to 4096 bytes, and without readline it takes a line only as it arrives, so long
'   values go ahead in pieces, one line and one reply each;
' - each reply comes back the same way on a line holding a marker unique to the session; other
'   output (print()/cat() of the user's code) is passed to the console, as R.NET does;
' - R catches errors itself (tryCatch) and the reply turns them into an EvaluationException;
' - interactive R keeps handling its X11 plot windows while it waits for the next request
'   (--no-readline comes before --interactive, or Debian's R still uses readline, which echoes);
' - a lock makes calls from the permutation worker thread safe;
' - source() is wrapped (in an environment on the search path, not in globalenv) so that Windows
'   paths with backslashes work, as R for Windows takes them;
' - R is killed when the .NET process exits.
' Vectors and matrices made on the .NET side are kept as values there and sent to R by SetSymbol.
Imports System.Collections
Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.Globalization
Imports System.IO
Imports System.Text

Namespace RDotNet

    Public Class EvaluationException
        Inherits Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class REngine
        Private proc As Process
        Private input As StreamWriter
        Private replies As New Concurrent.BlockingCollection(Of String)
        Private ReadOnly sync As New Object
        Private ReadOnly token As String = Guid.NewGuid.ToString("N")
        Private slotCount As Integer

        ' R code run once at start, sent as one line: statements end with ";" and hold no comments.
        Private Const Setup As String = "local({
  e <- attach(NULL, name = 'RDotNet');
  m <- '@@RDN{ID}';
  slots <- new.env();
  unhex <- function(h) { h <- paste(h, collapse = ''); if (!nzchar(h)) return(raw(0));
    as.raw(strtoi(substring(h, seq(1, nchar(h), 2), seq(2, nchar(h), 2)), 16L)) };
  hex <- function(r) paste(as.character(r), collapse = '');
  utf8 <- function(r) { s <- rawToChar(r); Encoding(s) <- 'UTF-8'; s };
  reply <- function(f) {
    r <- tryCatch({
      v <- f();
      if (is.factor(v)) v <- as.character(v);
      if (is.atomic(v) && (is.numeric(v) || is.logical(v)))
        paste('N', paste(if (is.matrix(v)) dim(v) else length(v), collapse = ','),
              hex(writeBin(as.double(v), raw(), endian = 'little')))
      else if (is.character(v))
        paste(c('C', ifelse(is.na(v), 'NA', paste0('x', vapply(v, function(s) hex(charToRaw(enc2utf8(s))), '')))), collapse = ' ')
      else 'O'
    }, error = function(err) paste('E', hex(charToRaw(enc2utf8(conditionMessage(err))))));
    cat(m, ' ', r, '\n', sep = ''); flush(stdout()); invisible() };
  e$.rdn_put <- function(k, h) reply(function() { assign(k, c(slots[[k]], h), envir = slots); NULL });
  e$.rdn_slot <- function(k) { h <- slots[[k]]; rm(list = k, envir = slots); h };
  e$.rdn_num <- function(h, d = NULL) { r <- unhex(h);
    x <- readBin(r, 'double', n = length(r) %/% 8, endian = 'little'); if (length(d) == 2) dim(x) <- d; x };
  e$.rdn_chr <- function(h) vapply(strsplit(paste(h, collapse = ''), ',', fixed = TRUE)[[1]],
    function(s) if (s == 'NA') NA_character_ else utf8(unhex(substring(s, 2))), '', USE.NAMES = FALSE);
  e$.rdn_eval <- function(h) reply(function() { v <- NULL;
    for (x in parse(text = utf8(unhex(h)), keep.source = FALSE)) v <- eval(x, globalenv()); v });
  e$.rdn_get <- function(h) reply(function() get(utf8(unhex(h)), envir = globalenv()));
  e$.rdn_set <- function(h, v) reply(function() { assign(utf8(unhex(h)), v, envir = globalenv()); NULL });
  e$source <- function(file, local = FALSE, ...) base::source(if (is.character(file)) gsub('\\', '/', file, fixed = TRUE) else file,
    if (isTRUE(local)) parent.frame() else local, ...);
  reply(function() NULL) })"

        Public Shared Function CreateInstance(ByVal id As String, Optional ByVal dll As String = Nothing) As REngine
            Return New REngine
        End Function

        Public Sub Initialize()
            SyncLock sync
                Dim psi As New ProcessStartInfo("R", "--no-readline --vanilla --slave --interactive")
                psi.UseShellExecute = False
                psi.RedirectStandardInput = True
                psi.RedirectStandardOutput = True
                psi.StandardOutputEncoding = New UTF8Encoding(False)
                proc = Process.Start(psi)
                input = New StreamWriter(proc.StandardInput.BaseStream, New UTF8Encoding(False))
                ' R's output is read on another thread, where reply lines are queued for Run.
                AddHandler proc.OutputDataReceived, AddressOf OutputLine
                proc.BeginOutputReadLine()
                AddHandler AppDomain.CurrentDomain.ProcessExit, AddressOf StopR
                Run(New List(Of String), Setup.Replace(vbCr, "").Replace(vbLf, " ").Replace("{ID}", token))
            End SyncLock
        End Sub

        Private Sub OutputLine(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
            If e.Data Is Nothing Then
                replies.CompleteAdding()
                Return
            End If
            Dim i As Integer = e.Data.IndexOf("@@RDN" & token)
            If i <> 0 Then Console.WriteLine(e.Data.Substring(0, If(i < 0, e.Data.Length, i)))
            If i >= 0 Then replies.Add(e.Data.Substring(i + 5 + token.Length).Trim)
        End Sub

        Private Sub StopR(ByVal sender As Object, ByVal e As EventArgs)
            Try
                If Not proc.HasExited Then proc.Kill()
            Catch
            End Try
        End Sub

        Public Function Evaluate(ByVal statement As String) As SymbolicExpression
            Dim pre As New List(Of String)
            Return Run(pre, ".rdn_eval(" & Lit(Utf8Hex(statement.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)), pre) & ")")
        End Function

        Public Function GetSymbol(ByVal name As String) As SymbolicExpression
            Dim pre As New List(Of String)
            Return Run(pre, ".rdn_get(" & Lit(Utf8Hex(name), pre) & ")")
        End Function

        Public Sub SetSymbol(ByVal name As String, ByVal expression As SymbolicExpression)
            Dim value As String
            Dim pre As New List(Of String)
            If expression.Nums IsNot Nothing Then
                Dim bytes(8 * expression.Nums.Length - 1) As Byte
                Buffer.BlockCopy(expression.Nums, 0, bytes, 0, bytes.Length)
                value = ".rdn_num(" & Lit(BitConverter.ToString(bytes).Replace("-", ""), pre)
                If expression.Dims IsNot Nothing Then value &= ", c(" & expression.Dims(0) & ", " & expression.Dims(1) & ")"
                value &= ")"
            ElseIf expression.Strs IsNot Nothing Then
                Dim items As New List(Of String)
                For Each s As String In expression.Strs
                    items.Add(If(s Is Nothing, "NA", "x" & Utf8Hex(s)))
                Next
                value = ".rdn_chr(" & Lit(String.Join(",", items), pre) & ")"
            Else
                Throw New ArgumentException("Only numeric and character values can be set.")
            End If
            Run(pre, ".rdn_set(" & Lit(Utf8Hex(name), pre) & ", " & value & ")")
        End Sub

        Public Function CreateNumericVector(ByVal values As IEnumerable(Of Double)) As NumericVector
            Return New NumericVector(Me, values)
        End Function

        Public Function CreateNumericMatrix(ByVal values As Double(,)) As NumericMatrix
            Return New NumericMatrix(Me, values)
        End Function

        Public Function CreateCharacterVector(ByVal values As IEnumerable(Of String)) As CharacterVector
            Return New CharacterVector(Me, values)
        End Function

        ' Sends the pieces, then the call, each line after the reply to the one before.
        Private Function Run(ByVal pre As List(Of String), ByVal request As String) As SymbolicExpression
            Dim reply As String = Nothing
            pre.Add(request)
            SyncLock sync
                For Each line As String In pre
                    If proc Is Nothing OrElse replies.IsCompleted Then Throw New EvaluationException("R is not running.")
                    input.Write(line & vbLf)
                    input.Flush()
                    If Not replies.TryTake(reply, Threading.Timeout.Infinite) Then Throw New EvaluationException("R has stopped.")
                Next
            End SyncLock

            Dim f() As String = reply.Split(" "c)
            Select Case f(0)
                Case "E"
                    Throw New EvaluationException(Encoding.UTF8.GetString(FromHex(f(1))))
                Case "N"
                    Dim bytes() As Byte = FromHex(If(f.Length > 2, f(2), ""))
                    Dim nums(bytes.Length \ 8 - 1) As Double
                    For i As Integer = 0 To nums.Length - 1
                        nums(i) = BitConverter.ToDouble(bytes, 8 * i)
                    Next
                    Dim d() As String = f(1).Split(","c)
                    Return New SymbolicExpression(Me, nums, Nothing, If(d.Length = 2, New Integer() {CInt(d(0)), CInt(d(1))}, Nothing))
                Case "C"
                    Dim strs(f.Length - 2) As String
                    For i As Integer = 1 To f.Length - 1
                        strs(i - 1) = If(f(i) = "NA", Nothing, Encoding.UTF8.GetString(FromHex(f(i).Substring(1))))
                    Next
                    Return New SymbolicExpression(Me, Nothing, strs, Nothing)
                Case Else
                    Return New SymbolicExpression(Me, Nothing, Nothing, Nothing)
            End Select
        End Function

        ' A hex string as an R value: inline when short, else sent ahead in pieces of 4000
        ' characters to a slot that the call then reads.
        Private Function Lit(ByVal hex As String, ByVal pre As List(Of String)) As String
            If hex.Length <= 1000 Then Return "'" & hex & "'"
            Dim slot As String = "'s" & Threading.Interlocked.Increment(slotCount) & "'"
            For i As Integer = 0 To hex.Length - 1 Step 4000
                pre.Add(".rdn_put(" & slot & ", '" & hex.Substring(i, Math.Min(4000, hex.Length - i)) & "')")
            Next
            Return ".rdn_slot(" & slot & ")"
        End Function

        Private Shared Function Utf8Hex(ByVal s As String) As String
            Return BitConverter.ToString(Encoding.UTF8.GetBytes(s)).Replace("-", "")
        End Function

        Private Shared Function FromHex(ByVal hex As String) As Byte()
            Dim bytes(hex.Length \ 2 - 1) As Byte
            For i As Integer = 0 To bytes.Length - 1
                bytes(i) = Byte.Parse(hex.Substring(2 * i, 2), NumberStyles.HexNumber)
            Next
            Return bytes
        End Function
    End Class

    ' A value from or for R: numbers (column-major, with Dims for a matrix) or strings.
    Public Class SymbolicExpression
        Protected Friend ReadOnly Engine As REngine
        Friend Nums As Double()
        Friend Strs As String()
        Friend Dims As Integer()

        Friend Sub New(ByVal engine As REngine, ByVal nums As Double(), ByVal strs As String(), ByVal dims As Integer())
            Me.Engine = engine
            Me.Nums = nums
            Me.Strs = strs
            Me.Dims = dims
        End Sub

        Public Function AsNumeric() As NumericVector
            If Nums Is Nothing Then Return Nothing
            Return New NumericVector(Engine, Nums)
        End Function

        Public Function AsNumericMatrix() As NumericMatrix
            If Nums Is Nothing Then Return Nothing
            Return New NumericMatrix(Engine, Nums, If(Dims, New Integer() {Nums.Length, 1}))
        End Function

        Public Function AsCharacter() As CharacterVector
            If Strs Is Nothing Then Return Nothing
            Return New CharacterVector(Engine, Strs)
        End Function
    End Class

    Public Class NumericVector
        Inherits SymbolicExpression
        Implements IEnumerable(Of Double)

        Public Sub New(ByVal engine As REngine, ByVal values As IEnumerable(Of Double))
            MyBase.New(engine, New List(Of Double)(values).ToArray, Nothing, Nothing)
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of Double) Implements IEnumerable(Of Double).GetEnumerator
            Return CType(Nums, IEnumerable(Of Double)).GetEnumerator
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Nums.GetEnumerator
        End Function
    End Class

    Public Class CharacterVector
        Inherits SymbolicExpression
        Implements IEnumerable(Of String)

        Public Sub New(ByVal engine As REngine, ByVal values As IEnumerable(Of String))
            MyBase.New(engine, Nothing, New List(Of String)(values).ToArray, Nothing)
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of String) Implements IEnumerable(Of String).GetEnumerator
            Return CType(Strs, IEnumerable(Of String)).GetEnumerator
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Strs.GetEnumerator
        End Function
    End Class

    Public Class NumericMatrix
        Inherits SymbolicExpression

        ' Rows are dimension 0, as in R.NET.
        Public Sub New(ByVal engine As REngine, ByVal values As Double(,))
            MyBase.New(engine, Nothing, Nothing, New Integer() {values.GetLength(0), values.GetLength(1)})
            Dim nums(values.Length - 1) As Double
            For c As Integer = 0 To ColumnCount - 1
                For r As Integer = 0 To RowCount - 1
                    nums(c * RowCount + r) = values(r, c)
                Next
            Next
            Me.Nums = nums
        End Sub

        Friend Sub New(ByVal engine As REngine, ByVal nums As Double(), ByVal dims As Integer())
            MyBase.New(engine, nums, Nothing, dims)
        End Sub

        Public ReadOnly Property RowCount As Integer
            Get
                Return Dims(0)
            End Get
        End Property

        Public ReadOnly Property ColumnCount As Integer
            Get
                Return Dims(1)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal row As Integer, ByVal column As Integer) As Double
            Get
                Return Nums(column * RowCount + row)
            End Get
        End Property

        Public Sub CopyTo(ByVal destination As Double(,), ByVal rowCount As Integer, ByVal columnCount As Integer,
                          Optional ByVal sourceRowIndex As Integer = 0, Optional ByVal sourceColumnIndex As Integer = 0,
                          Optional ByVal destinationRowIndex As Integer = 0, Optional ByVal destinationColumnIndex As Integer = 0)
            For r As Integer = 0 To rowCount - 1
                For c As Integer = 0 To columnCount - 1
                    destination(destinationRowIndex + r, destinationColumnIndex + c) = Me(sourceRowIndex + r, sourceColumnIndex + c)
                Next
            Next
        End Sub
    End Class

End Namespace
