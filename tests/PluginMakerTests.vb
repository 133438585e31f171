Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Windows.Forms
Imports Plugin_Maker_β
Imports Xunit

''' <summary>
''' Runs the program's own start and Form1's buttons under Mono, in a fresh working directory that
''' holds C:/test, where MONO_IOMAP=all puts C:\test\Main.php.
''' </summary>
Public Class PluginMakerTests
    Private Const Welcome As String = "PMMP Plugin Makerをインストールしていただきありがとうございます！"
    Private ReadOnly MainPhp As String
    Private ReadOnly Boxes As New List(Of String)

    Public Sub New()
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Directory.CreateDirectory("C:/test")
        MainPhp = Path.GetFullPath("C:/test/Main.php")
    End Sub

    ''' <summary>
    ''' Runs the action while a timer notes the text of each message box and answers it. Once a box
    ''' has been answered and none is open, the timer calls whenIdle, if given.
    ''' </summary>
    Private Sub Answer(action As Action, Optional whenIdle As Action = Nothing)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal)
                    If box IsNot Nothing Then
                        Boxes.Add(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                        box.Close()
                    ElseIf whenIdle IsNot Nothing AndAlso Boxes.Count > 0 Then
                        whenIdle()
                    End If
                End Sub
            timer.Start()
            action()
        End Using
    End Sub

    <Fact>
    Public Sub StartShowsWelcomeThenForm1AsMainWindow()
        Dim app As New Plugin_Maker_β.My.MyApplication()
        Dim mainWindow As Form = Nothing
        ' Run returns once the main window is closed.
        Answer(Sub() app.Run(New String() {}),
               Sub()
                   mainWindow = If(app.ApplicationContext.MainForm, mainWindow)
                   mainWindow.Close()
               End Sub)
        Assert.StartsWith(Welcome, Boxes.Single())
        Assert.IsType(Of Form1)(mainWindow)
    End Sub

    <Fact>
    Public Sub GenerateCreatesEmptyMainPhpAndKeepsWhatItHolds()
        Using form As New Form1()
            Answer(Sub() form.Show())
            Answer(Sub() form.Button2.PerformClick())
            Assert.Equal(0, New FileInfo(MainPhp).Length)
            File.WriteAllText(MainPhp, "kept")
            Answer(Sub() form.Button2.PerformClick())
        End Using
        Assert.Equal("kept", File.ReadAllText(MainPhp))
        Assert.Equal({"ファイルの作成に成功しました。", "ファイルの作成に成功しました。"}, Boxes.Skip(1))
    End Sub

    <Fact>
    Public Sub WriteAppendsPluginWithItemIdAndSecondsInShiftJis()
        Dim once, twice As Byte()
        Using form As New Form1()
            Answer(Sub() form.Show())
            form.TextBox1.Text = "276"
            form.TextBox2.Text = "8"
            Answer(Sub() form.Button3.PerformClick())
            once = File.ReadAllBytes(MainPhp)
            Answer(Sub() form.Button3.PerformClick())
            twice = File.ReadAllBytes(MainPhp)
        End Using
        ' Read as ASCII, any byte that Shift_JIS would not give for this text (a byte order mark,
        ' a backslash other than 0x5C) turns into "?".
        Dim text = Encoding.ASCII.GetString(once)
        Assert.StartsWith("<?php" & vbCrLf, text)
        Assert.Contains("use pocketmine\Player;", text)
        ' Only a player has an inventory; the plugin leaves any other damager before asking for it.
        Assert.Contains("$at = $event->getDamager(5);" & vbCrLf & vbTab & "    if(!($at instanceof Player)) return;" & vbCrLf, text)
        Assert.Contains("if($id == 276)", text)
        Assert.Contains("setOnFire(8);", text)
        Assert.Equal(once.Concat(once), twice)
        Assert.Equal({"Main.phpの書き込みに成功しました。", "Main.phpの書き込みに成功しました。"}, Boxes.Skip(1))
    End Sub
End Class
