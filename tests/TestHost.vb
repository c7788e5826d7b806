Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's own Form1 as Main does, from a fresh folder that holds the run-time files,
''' on a thread of its own, and answers the modal dialogs that open on the way.
''' </summary>
Public Module TestHost

    ''' <summary>Makes a fresh folder with the run-time files and makes it the current one.</summary>
    Public Function NewFolder() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "mt" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        For Each FileName As String In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            If ".jpg.ico.cur.hlp.dat".Contains(Path.GetExtension(FileName).ToLower()) Then
                File.Copy(FileName, Path.Combine(Folder, Path.GetFileName(FileName)))
            End If
        Next
        Directory.SetCurrentDirectory(Folder)
        Return Folder
    End Function

    ''' <summary>Runs Body on an STA thread, as the program's UI thread, and passes on its failure.</summary>
    Public Sub OnUi(ByVal Body As Action)
        Dim Failure As Exception = Nothing
        Dim Worker As New Thread(Sub()
                                     Try
                                         Body()
                                     Catch ex As Exception
                                         Failure = ex
                                     End Try
                                 End Sub)
        Worker.SetApartmentState(ApartmentState.STA)
        Worker.Start()
        Worker.Join()
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    ''' <summary>
    ''' Runs Body; each modal dialog that opens meanwhile, the topmost first, is handed to Inside (when given), its text
    ''' is kept, and it is closed. Returns the texts, in order.
    ''' </summary>
    Public Function Dialogs(ByVal Body As Action, Optional ByVal Inside As Action(Of Form) = Nothing) As List(Of String)
        Dim Texts As New List(Of String)
        Dim Ticker As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler Ticker.Tick, Sub()
                                    For Each Open As Form In Application.OpenForms.Cast(Of Form)().Reverse()
                                        If Open.Modal AndAlso Open.Visible Then
                                            If Inside IsNot Nothing Then Inside(Open)
                                            Texts.Add(DialogText(Open))
                                            ' A dialog raised from Paint comes back at once, as each close repaints: hide the program to end the loop.
                                            If Texts.Count > 1 AndAlso Texts.Last() = Texts(Texts.Count - 2) Then Application.OpenForms.Cast(Of Form)().Where(Function(Other) Not Other.Modal).ToList().ForEach(Sub(Other) Other.Hide())
                                            If Open.DialogResult = DialogResult.None Then Open.DialogResult = DialogResult.Cancel
                                            Exit For
                                        End If
                                    Next
                                End Sub
        Ticker.Start()
        Try
            Body()
        Finally
            Ticker.Stop()
            Ticker.Dispose()
        End Try
        Return Texts
    End Function

    Private Function DialogText(ByVal Dialog As Form) As String
        Dim Field = Dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If Field IsNot Nothing Then Return CStr(Field.GetValue(Dialog))
        Dim Text As String = ""
        For Each Item As Control In Dialog.Controls
            Text = Text & Item.Text & vbLf
        Next
        Return Text
    End Function

    ''' <summary>Starts the program in the current folder as Main does, answering what opens at start.</summary>
    Public Function Start(Optional ByRef Said As List(Of String) = Nothing) As Form1
        Dim Program As Form1 = Nothing
        Said = Dialogs(Sub()
                           Program = New Form1()
                           Program.Show()
                           Application.DoEvents()
                       End Sub)
        Return Program
    End Function

    ''' <summary>The control of one of the fifteen rows, for instance Row(Program, "Amount", 3).</summary>
    Public Function Row(ByVal Program As Form1, ByVal Name As String, ByVal Number As Integer) As Control
        Return Program.Controls.Find(Name & Number, True)(0)
    End Function

    ''' <summary>Writes a data file in the current folder as the program writes it.</summary>
    Public Sub WriteData(ByVal FileName As String, ByVal ParamArray Lines() As String)
        File.WriteAllLines(FileName, Array.ConvertAll(Lines, Function(Line) """" & EncryptString(Line) & """"))
    End Sub

    ''' <summary>The decrypted lines of a data file in the current folder.</summary>
    Public Function ReadData(ByVal FileName As String) As String()
        Return Array.ConvertAll(File.ReadAllLines(FileName), Function(Line) DecryptString(Line))
    End Function

End Module
