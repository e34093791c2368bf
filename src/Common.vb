''' <summary>
''' Holds settings shared across the program: a table of metric thread dimensions and a
''' ParameterClass kept in an XML file beside the executable. The shared constructor fills the table
''' and then calls load. The first use of any shared member therefore reads the XML file, or creates
''' it from defaults. save writes the current parameter back.
''' </summary>
Public Class Common


    Private Shared _pdf_filename As String = ""
    Public Shared Property pdf_filename() As String
        Get
            Return _pdf_filename
        End Get
        Set(value As String)
            _pdf_filename = value
        End Set
    End Property

    ''' <summary>
    ''' load replaces this; it holds the defaults from New ParameterClass unless a file is read.
    ''' </summary>
    Public Shared parameter As ParameterClass
    Public Shared 線種構成 As Enum線種構成

    ''' <summary>
    ''' パラメータを格納したXMLファイル名
    ''' </summary>
    Private Shared SETTING_XML As String = "SCREW_SETTING.xml"

    ''' <summary>
    ''' ファスナ寸法参照Dictionary
    ''' キー				:ねじの呼び
    ''' 戻り値:配列[0]	:ねじのピッチ
    ''' 戻り値:配列[1]	:ねじの外径（呼び径）
    ''' 戻り値:配列[2]	:ねじの内径
    ''' </summary>
    Public Shared SIZE As New Dictionary(Of String, Double())

    ''' <summary>
    ''' Keys for SIZE, each added once in the shared constructor.
    ''' </summary>
    Public Const SIZE_M1_6 As String = "M1.6"
    Public Const SIZE_M2 As String = "M2"
    Public Const SIZE_M2_5 As String = "M2.5"
    Public Const SIZE_M3 As String = "M3"
    Public Const SIZE_M4 As String = "M4"
    Public Const SIZE_M5 As String = "M5"
    Public Const SIZE_M6 As String = "M6"
    Public Const SIZE_M8 As String = "M8"
    Public Const SIZE_M10 As String = "M10"
    Public Const SIZE_M12 As String = "M12"
    Public Const SIZE_M14 As String = "M14"
    Public Const SIZE_M16 As String = "M16"
    Public Const SIZE_M20 As String = "M20"
    Public Const SIZE_M24 As String = "M24"
    Public Const SIZE_M30 As String = "M30"
    Public Const SIZE_M36 As String = "M36"
    Public Const SIZE_M42 As String = "M42"
    Public Const SIZE_M48 As String = "M48"
    Public Const SIZE_M56 As String = "M56"
    Public Const SIZE_M64 As String = "M64"

    Shared Sub New()
        ' Example: SIZE(SIZE_M10) returns {1.5, 10, 8.376}, that is pitch 1.5, outer diameter 10,
        ' inner diameter 8.376. A key not added here throws KeyNotFoundException on lookup.
        SIZE.Add(SIZE_M1_6, {0.35, 1.6, 1.221})
        SIZE.Add(SIZE_M2, {0.4, 2, 1.567})
        SIZE.Add(SIZE_M2_5, {0.45, 2.5, 2.013})
        SIZE.Add(SIZE_M3, {0.5, 3, 2.459})
        SIZE.Add(SIZE_M4, {0.7, 4, 3.242})
        SIZE.Add(SIZE_M5, {0.8, 5, 4.134})
        SIZE.Add(SIZE_M6, {1, 6, 4.917})
        SIZE.Add(SIZE_M8, {1.25, 8, 6.647})
        SIZE.Add(SIZE_M10, {1.5, 10, 8.376})
        SIZE.Add(SIZE_M12, {1.75, 12, 10.106})
        SIZE.Add(SIZE_M14, {2.0, 14, 11.835})
        SIZE.Add(SIZE_M16, {2.0, 16, 13.835})
        SIZE.Add(SIZE_M20, {2.5, 20, 17.294})
        SIZE.Add(SIZE_M24, {3, 24, 20.752})
        SIZE.Add(SIZE_M30, {3.5, 30, 26.221})
        SIZE.Add(SIZE_M36, {4, 36, 31.67})
        SIZE.Add(SIZE_M42, {4.5, 42, 37.129})
        SIZE.Add(SIZE_M48, {5, 48, 42.587})
        SIZE.Add(SIZE_M56, {5.5, 56, 50.046})
        SIZE.Add(SIZE_M64, {6, 64, 57.505})
        ' Runs after the table is filled. If load throws, type initialisation fails and Common
        ' cannot be used for the rest of the process.
        load()

    End Sub
    Public Shared Sub load()

        ' Starting from defaults means a missing file still leaves a usable parameter.
        parameter = New ParameterClass

        ' The file sits in the executable's folder, not the working directory.
        Dim XmlFilePath As String = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath) & "\\" & SETTING_XML

        If System.IO.File.Exists(XmlFilePath) Then
            Dim serializer As System.Xml.Serialization.XmlSerializer = New System.Xml.Serialization.XmlSerializer(GetType(ParameterClass))
            ' UTF-8 without a byte-order mark, the same encoding load and save write.
            Using sr As System.IO.StreamReader = New System.IO.StreamReader(XmlFilePath, New System.Text.UTF8Encoding(False))

                ' Replaces the defaults with the file contents; a malformed file throws here.
                parameter = serializer.Deserialize(sr)
            End Using
        Else
            ' 初回起動時はXMLがないので用意する
            Dim serializer As System.Xml.Serialization.XmlSerializer = New System.Xml.Serialization.XmlSerializer(GetType(ParameterClass))
            ' Writes the defaults so the file exists for later runs and for save.
            Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(XmlFilePath, False, New System.Text.UTF8Encoding(False))

            serializer.Serialize(sw, parameter)
            sw.Close()
        End If
    End Sub

    Public Shared Sub save()
        Dim XmlFilePath As String = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath) & "\\" & SETTING_XML

        ' Does nothing when the file is missing, so a file deleted after start-up is not recreated
        ' here.
        If System.IO.File.Exists(XmlFilePath) Then
            Dim serializer As System.Xml.Serialization.XmlSerializer = New System.Xml.Serialization.XmlSerializer(GetType(ParameterClass))
            Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(XmlFilePath, False, New System.Text.UTF8Encoding(False))

            serializer.Serialize(sw, parameter)
            sw.Close()
        End If
    End Sub


End Class
