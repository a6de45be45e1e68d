Imports System.Drawing.Imaging
Imports System.IO.Compression
Imports Mono.Data.Sqlite

''' <summary>
''' Makes a test's own catalogue beside the program (Application.StartupPath), laid out as
''' ImageDB.mdb is; Use points DB_Path at it once the main window has loaded.
''' </summary>
Public Class Catalogue
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets a fresh name, so tests never share a catalogue file. Use stores only this
    ''' name, not the full path.
    ''' </summary>
    Private ReadOnly Name As String = "test-" & Guid.NewGuid().ToString("N") & ".mdb"
    Private ReadOnly Path As String = Application.StartupPath & "/" & Name

    Public Sub New()
        ' Copies the ImageDB.mdb beside the test assembly, so each test starts from its tables and
        ' rows. File.Copy throws if the target name already exists.
        File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ImageDB.mdb"), Path)
    End Sub

    Public Sub Use()
        DB_Path = Name
    End Sub

    Public Sub Add(ByVal FileName As String, ByVal Category As String, ByVal Memo1 As String, ByVal Memo2 As String, ByVal Memo3 As String, ByVal BinData As Byte(), ByVal VBP As Byte())
        Using Db As New SqliteConnection("Data Source=" & Path)
            Db.Open()
            ' Values bind by position in argument order, so the imagenet table needs exactly these
            ' seven columns in this order.
            Using Cmd As New SqliteCommand("INSERT INTO imagenet VALUES (?, ?, ?, ?, ?, ?, ?)", Db)
                For Each Value As Object In {FileName, Category, Memo1, Memo2, Memo3, BinData, VBP}
                    Cmd.Parameters.Add(New SqliteParameter With {.Value = Value})
                Next
                Cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' A zip of the given entries, each name followed by its bytes.
    ''' </summary>
    Public Shared Function Zip(ParamArray Entries() As Object) As Byte()
        Using Buffer As New MemoryStream
            Using Archive As New ZipArchive(Buffer, ZipArchiveMode.Create)
                ' Entries alternate name and bytes. Zip("A.vbp", a, "Form1.frm", b) makes two
                ' entries; an odd count makes Entries(i + 1) go out of range.
                For i As Integer = 0 To Entries.Length - 1 Step 2
                    Using Entry As Stream = Archive.CreateEntry(Entries(i)).Open()
                        Entry.Write(Entries(i + 1), 0, Entries(i + 1).Length)
                    End Using
                Next
            End Using
            ' The bytes are read only after the archive is disposed, since ZipArchive writes the
            ' central directory on dispose.
            Return Buffer.ToArray()
        End Using
    End Function

    Public Shared Function Jpeg(ByVal Width As Integer, ByVal Height As Integer) As Byte()
        Using Image As New Bitmap(Width, Height), Buffer As New MemoryStream
            ' A solid fill gives a valid JPEG of exactly Width by Height pixels.
            Graphics.FromImage(Image).Clear(Color.SteelBlue)
            Image.Save(Buffer, ImageFormat.Jpeg)
            Return Buffer.ToArray()
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(Path)
    End Sub
End Class
