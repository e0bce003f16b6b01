Imports MySqlConnector

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test settings file, the test's own database rows, and the closing of message boxes and the preview.
''' </summary>
Friend Module TestEnv

    Public ReadOnly WorkDir As String = Path.Combine(Path.GetTempPath(), "miterio-tests")

    ''' <summary>The test's products: company 001, and one row of another company.</summary>
    Public Const Rows As String = "
INSERT INTO M42_SIRSK VALUES ('001','S1','仕入先一'), ('001','S2','仕入先二');
INSERT INTO M50_SOUKO VALUES ('001','W1','倉庫一');
INSERT INTO M52_HIN (KAISYA_CD, HIN_CD, HIN_NM, HIN_NM2, HIN_RM, JAN_CD, HIRI_SUR, SOUKO_CD, SIRSK_CD, TRK_YMD, ZAIKO_YOUHI, SIYO_KBN) VALUES
 ('001','P001','Pen Black','0.5mm','ペン黒','4901234567894',10,'W1','S1','2024-01-05 09:00:00',1,1),
 ('001','P002','O''Neil Cup','陶器','カップ','',0,'W1','S2','2024-02-01 00:00:00',1,1),
 ('001','P003','Paper A4','500枚','用紙','12345',5,'W1','S1','2024-03-01 23:59:59',1,1),
 ('001','P004','Old Item','','廃番','',1,'W1','S1','2024-03-02 00:00:00',1,0),
 ('001','P005','Sample','','見本','',1,'W1','S1','2024-03-03 00:00:00',0,1),
 ('002','P001','Other Company','','他社','',1,'W1','S1','2024-01-05 00:00:00',1,1);"

    ''' <summary>
    ''' Writes the test settings file beside the tests, recreates the tables of miterio_test from
    ''' db/schema.sql with <paramref name="sql"/>'s rows, clears the program's ini, temp and log
    ''' folders, and runs FK01_Initialize.
    ''' </summary>
    Public Sub Start(Optional ByVal sql As String = Rows)
        If Directory.Exists(WorkDir) Then Directory.Delete(WorkDir, True)
        Dim baseDir As String = AppDomain.CurrentDomain.BaseDirectory
        File.WriteAllText(Path.Combine(baseDir, "MiteRio.ini"), String.Join(vbLf,
            "[DB]", "Server=127.0.0.1", "Port=3306", "Database=miterio_test", "User=miterio", "Password=miterio",
            "[Company]", "KaiCd=001", "KaiMei=テスト商事",
            "[Caption]", "KikakuTitle=規格", "HinKbn1=色", "HinKbn2=サイズ", "HinKbn3=素材", "HinKbn4=用途", "HinKbn5=ランク",
            "[Program]", "ML71=現品票",
            "[Folder]", "XlsDir=Template", "TmpDir=" & Path.Combine(WorkDir, "Temp"), "LogDir=" & Path.Combine(WorkDir, "Log")))
        File.Delete(Path.Combine(baseDir, "ML71.ini"))
        Dim dir As String = baseDir
        Do Until File.Exists(Path.Combine(dir, "db", "schema.sql"))
            dir = Path.GetDirectoryName(dir.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Using cnn As New MySqlConnection("Server=127.0.0.1;Database=miterio_test;User ID=miterio;Password=miterio;CharacterSet=utf8mb4")
            cnn.Open()
            Using cmd As New MySqlCommand("DROP TABLE IF EXISTS M52_HIN, M42_SIRSK, M50_SOUKO, M51_HIN_BNR;" &
                                          File.ReadAllText(Path.Combine(dir, "db", "schema.sql")) & sql, cnn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        gstrPgID = "ML71"
        Dim msg As String = ""
        Assert.Equal(0, FK01_Initialize(True, msg))
        gstrAddParam = New String() {}
    End Sub

    ''' <summary>
    ''' Runs <paramref name="action"/> while a timer closes each message box and preview window that
    ''' opens; returns the message texts, and "preview" for a preview window. With
    ''' <paramref name="cancelProgress"/>, it also presses the progress window's cancel button.
    ''' </summary>
    Public Function CloseDialogs(ByVal action As Action, Optional ByVal cancelProgress As Boolean = False) As List(Of String)
        Dim texts As New List(Of String)
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        If f.GetType().Name = "MessageBoxForm" Then
                            texts.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                            f.Close()
                        ElseIf TypeOf f Is FRM_COM01_Preview AndAlso f.Modal Then
                            texts.Add("preview")
                            f.Close()
                        ElseIf TypeOf f Is ProgressForm AndAlso cancelProgress Then
                            f.Controls.OfType(Of Button)().Single().PerformClick()
                        End If
                    Next
                End Sub
            t.Start()
            action()
        End Using
        Return texts
    End Function

    ''' <summary>A shown LabelPrintForm, as Sub Main opens it.</summary>
    Public Function OpenForm() As LabelPrintForm
        Dim frm As New LabelPrintForm
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>Searches from 2000/01/01 with the screen's other conditions.</summary>
    Public Function Search(ByVal frm As LabelPrintForm) As List(Of String)
        frm.txtChgYmdFr.Text = "2000/01/01"
        Return CloseDialogs(Sub() frm.btnSearch.PerformClick())
    End Function

    ''' <summary>The grid rows GetSelections covers, in order.</summary>
    Public Function SelectedRows(ByVal frm As LabelPrintForm) As List(Of Integer)
        Return frm.spdBody_Sheet1.GetSelections().SelectMany(Function(r) Enumerable.Range(r.Row, r.RowCount)).ToList()
    End Function

End Module

''' <summary>A test that starts the program's settings and database with the test's rows, and ends them.</summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected Sub New()
        TestEnv.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        FK01_Finalize()
    End Sub

End Class
