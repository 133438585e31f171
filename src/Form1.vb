' Generates a PocketMine plugin source at the fixed path C:\test\Main.php, encoded as Shift_JIS.
' Button2 only makes sure the file exists. Button3 appends a full PHP listener class built from
' the two text boxes, so each click adds another copy after whatever the file already holds.
Imports System.IO

Public Class Form1

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MsgBox("PMMP Plugin Makerをインストールしていただきありがとうございます！" & vbCrLf & "自己責任でのご利用お願い致します。" & vbCrLf & "By ixvafen")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Append mode creates the file when it is absent and keeps existing content, and closing
        ' at once writes nothing. C:\test must already exist, or the constructor throws.
        Dim file = New System.IO.StreamWriter("C:\test\Main.php", True, System.Text.Encoding.GetEncoding("Shift_Jis"))
        file.Close()
        MsgBox("ファイルの作成に成功しました。")
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' The parsed values are discarded. The check only ensures the raw text is an integer
        ' literal before it is pasted into PHP, and text that TryParse accepts, such as a sign or
        ' surrounding spaces, is written exactly as typed.
        If Not Integer.TryParse(TextBox1.Text, Nothing) OrElse Not Integer.TryParse(TextBox2.Text, Nothing) Then
            MsgBox("アイテムIDと秒数は整数で入力してください。")
            Return
        End If
        Dim file = New System.IO.StreamWriter("C:\test\Main.php", True, System.Text.Encoding.GetEncoding("shift_jis"))
        ' The generated handler acts only when one player damages another, and reads the item ID
        ' in the attacker's hand.
        file.Write("<?php" & vbCrLf &
            vbCrLf &
            "namespace Main;" & vbCrLf &
            vbCrLf &
            "use pocketmine\Player;" & vbCrLf &
            "use pocketmine\Server;" & vbCrLf &
            "use pocketmine\utils\TextFormat as F;" & vbCrLf &
            "use pocketmine\event\Listener;" & vbCrLf &
            "use pocketmine\event\entity\EntityDamageEvent;" & vbCrLf &
            "use pocketmine\event\entity\EntityDamageByEntityEvent;" & vbCrLf &
            "use pocketmine\item\Item;" & vbCrLf &
            "use pocketmine\plugin\PluginBase;" & vbCrLf &
            vbCrLf &
            "class Main extends PluginBase implements Listener{" & vbCrLf &
            vbCrLf &
            "public function onEnable(){" & vbCrLf &
            "  $this->getServer()->getPluginManager()->registerEvents($this, $this);" & vbCrLf &
            "  }" & vbCrLf &
            "public function onAttack(EntityDamageEvent $event){" & vbCrLf &
            "  if($event instanceof EntityDamageByEntityEvent){" & vbCrLf &
            "     if($event->getEntity() instanceof Player){" & vbCrLf &
            vbTab & "    $at = $event->getDamager(5);" & vbCrLf &
            vbTab & "    if(!($at instanceof Player)) return;" & vbCrLf &
            vbTab & "    $id = $at->getInventory()->getItemInHand()->getId();" & vbCrLf &
            vbTab & "     if($id == ")
        ' For example, entering 264 and 5 yields if($id == 264) and setOnFire(5).
        file.Write(TextBox1.Text)
        file.Write(")" & vbCrLf &
            vbTab & "     {" & vbCrLf &
            vbTab & "        $de = $event->getEntity();" & vbCrLf &
            vbTab & "        $de->setOnFire(")
        file.Write(TextBox2.Text)
        file.Write(");" & vbCrLf &
            vbTab & "      }" & vbCrLf &
            vbTab & "  }" & vbCrLf &
            vbTab & "  }" & vbCrLf &
            "  }" & vbCrLf &
            "}" & vbCrLf &
            "?>")
        file.Close()
        MsgBox("Main.phpの書き込みに成功しました。")
    End Sub
End Class
