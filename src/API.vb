Imports System.IO

Namespace Global.System_Ninja

    ''' <summary>
    ''' Translation, the scan's progress marquee, the results log, the error log and alerts shown
    ''' over the program's window. The window is the first open form; the language file and the
    ''' Logs folder are beside the program.
    ''' </summary>
    Public Module API

        Private translations As Dictionary(Of String, String) = Nothing
        Private progress_bar As ProgressBar = Nothing

        Private Function program_folder() As String
            Return Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)
        End Function

        Private Function logs_folder() As String
            Dim folder As String = Path.Combine(program_folder(), "Logs")
            Directory.CreateDirectory(folder)
            Return folder
        End Function

        ''' <summary>
        ''' language.txt holds one "English text=translated text" a line. It is read again each
        ''' time a window is translated.
        ''' </summary>
        Private Function read_language_file() As Dictionary(Of String, String)
            Dim table As New Dictionary(Of String, String)
            Dim file_name As String = Path.Combine(program_folder(), "language.txt")
            If File.Exists(file_name) Then
                For Each line As String In File.ReadAllLines(file_name)
                    Dim i As Integer = line.IndexOf("=")
                    If i > 0 Then table(line.Substring(0, i)) = line.Substring(i + 1)
                Next
            End If
            Return table
        End Function

        Public Function translate_string(ByVal text As String) As String
            If translations Is Nothing Then translations = read_language_file()
            If text IsNot Nothing AndAlso translations.ContainsKey(text) Then Return translations(text)
            Return text
        End Function

        Public Sub translate_form(ByVal form As Form)
            translations = read_language_file()
            form.Text = translate_string(form.Text)
            translate_controls(form.Controls)
        End Sub

        Private Sub translate_controls(ByVal controls As Control.ControlCollection)
            For Each c As Control In controls
                c.Text = translate_string(c.Text)
                translate_controls(c.Controls)
            Next
        End Sub

        Public Sub start_progress_marquee(ByVal start As Boolean)
            If progress_bar Is Nothing OrElse progress_bar.IsDisposed Then
                progress_bar = New ProgressBar With {.Style = ProgressBarStyle.Marquee, .Dock = DockStyle.Bottom, .Height = 12}
            End If
            If start Then
                Application.OpenForms(0).Controls.Add(progress_bar)
                ' At the back of the z-order it docks first, so a panel that fills the window
                ' leaves it its strip along the bottom.
                progress_bar.SendToBack()
            End If
            progress_bar.Visible = start
        End Sub

        Public Sub save_listview_to_log(ByVal list As ListView)
            Dim file_name As String = Path.Combine(logs_folder(), DateTime.Now.ToString("yyyy-MM-dd HH-mm-ss-fff") & ".txt")
            Using writer As New StreamWriter(file_name)
                For Each itm As ListViewItem In list.Items
                    Dim texts As New List(Of String)
                    For Each subitem As ListViewItem.ListViewSubItem In itm.SubItems
                        texts.Add(subitem.Text)
                    Next
                    writer.WriteLine(String.Join(vbTab, texts))
                Next
            End Using
            display_tooltip_alert(translate_string("Results saved to:") & " " & file_name)
        End Sub

        Public Sub write_error(ByVal ex As Exception)
            File.AppendAllText(Path.Combine(logs_folder(), "errors.log"), DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & ex.ToString() & Environment.NewLine)
        End Sub

        Public Sub display_tooltip_alert(ByVal text As String)
            Dim tip As New ToolTip
            tip.Show(text, Application.OpenForms(0), 10, 30, 5000)
        End Sub

    End Module

End Namespace
