Option Strict On
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Imports System.Windows.Forms

Module RightCheck
    ''' <summary>
    ''' CheckRight refuses to continue once DateTime.Now is later than this limit, and it compares
    ''' this only after the management files have been checked and rewritten.
    ''' </summary>
    Public MaxLimit As Date = #4/1/2025#
    ''' <summary>
    ''' CheckRight sets these shared paths, and the private check and write functions read them
    ''' without setting them, so CheckRight must run before any of those functions.
    ''' </summary>
    Private Curdr, StrBkDir, StrBkPath, StrWtPath, StrValue As String
    ''' <summary>
    ''' Written as slot 2 of the management record each time the files are created or rewritten.
    ''' </summary>
    Public CheckVer As String = "Ver2"

    ''' <summary>
    ''' Initialized from ProgDate when the module is first used, then stored as slot 5 (the update
    ''' date) on every write.
    ''' </summary>
    Public Kosinbi As DateTime = ProgDate

    ''' <summary>
    ''' Returns True only when both management files exist or can be recreated, both pass
    ''' CheckMMFile, and the validity limit has not passed. Every refusal shows a message first,
    ''' except an unexpected exception, which returns False with no message.
    ''' </summary>
    Public Function CheckRight() As Boolean
        Curdr = Application.StartupPath
        StrBkDir = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
        StrBkPath = StrBkDir & "\CCfile.log"
        StrWtPath = Curdr & "\Circle2.atx"
        Try
            ' Both existence flags are read once up front, so the branch below uses the state as
            ' it was at entry.
            Dim ExistWt = File.Exists(StrWtPath)
            Dim ExistBk = File.Exists(StrBkPath)
            ' When exactly one file is missing, the surviving file is validated on its own and
            ' then both files are recreated. When both are missing, neither check runs and the
            ' files are created fresh.
            If Not ExistWt Or Not ExistBk Then
                If Not ExistWt And ExistBk Then
                    ' Only the backup under the all-users application data folder exists, so
                    ' CheckMMFile2 validates that copy alone.
                    If Not CheckMMFile2() Then
                        Return False
                    End If
                ElseIf ExistWt And Not ExistBk Then
                    ' Only the working file beside the executable exists, so CheckMMFile1
                    ' validates that copy alone.
                    If Not CheckMMFile1() Then
                        Return False
                    End If
                End If
                ' Createファイル作成
                If Not WriteMMcreate() Then
                    If English Then
                        MsgBox("Error occured when Management file creation!")
                    Else
                        MsgBox("管理ファイル作成時にエラーになりました。")
                    End If
                    Return False
                End If
            End If

            ' Writeファイルの中のデータのチェック
            If Not CheckMMFile() Then
                Return False
            End If

            ' 制限日付の確認（制限を超えた場合は MaxLimit）
            If DateTime.Now > MaxLimit Then
                If English Then
                    MsgBox("The period of validity is over!")
                Else
                    MsgBox("ソフトの有効期限を過ぎました。")
                End If
                Return False
            End If
            ' 正常処理 チェックファイルに書き込んだ後、ソフトの実行へ行く
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function WriteMMcreate() As Boolean
        ' Index 0 is unused. Slots 1 to 5 hold the product marker string, CheckVer, the first-use
        ' date, the last-check date and the update date.
        Dim StrMM(5) As String
        Dim DateStr As DateTime
        Try
            DateStr = Date.Now
            Dim pass As String = "YOUR_ENCRYPTION_KEY"
            Dim des As New Simple3Des(pass)
            StrMM(1) = "ヘリカル切削"
            StrMM(2) = CheckVer
            StrMM(3) = DateStr.ToLongDateString   ' 初回日時
            ' The check date starts equal to the first-use date, so CheckMMFile's rule that the
            ' check date is not earlier than the first-use date holds on first use.
            StrMM(4) = StrMM(3)      ' チェック日時（暫定：初回日付をセット）    
            StrMM(5) = Kosinbi.ToLongDateString   ' 更新日付

            ' The backup folder may not exist on a fresh machine, and StreamWriter would throw
            ' without it.
            If Not Directory.Exists(StrBkDir) Then
                Directory.CreateDirectory(StrBkDir)
            End If
            ' Both writers overwrite any existing file, so recreating resets the first-use date to
            ' now.
            Dim WtWriter = New StreamWriter(StrWtPath)
            Dim BkWriter = New StreamWriter(StrBkPath)
            For idex As Integer = 1 To 5
                ' The same ciphertext goes to both files. A fixed key and IV make encryption
                ' deterministic, so equal plaintext gives equal lines.
                StrValue = des.EncryptData(StrMM(idex))
                WtWriter.WriteLine(StrValue)
                BkWriter.WriteLine(StrValue)
            Next
            ' The sixth line is the only one that differs between the files: the working file
            ' holds the encrypted "Original" and the backup holds "Back", which CheckMMFile checks
            ' later.
            StrValue = des.EncryptData("Original")  ' オリジナルデータ
            WtWriter.WriteLine(StrValue)
            StrValue = des.EncryptData("Back")  ' オリジナルデータ
            BkWriter.WriteLine(StrValue)

            WtWriter.Close()
            BkWriter.Close()
            Return True
        Catch ex As Exception
            ' CheckRight reports any failure here as a creation error.
            Return False
        End Try
    End Function

    ' 管理ファイルのチェック・更新
    Private Function CheckMMFile() As Boolean
        Dim FilRitoWt As StreamWriter
        Dim FilRitoBk As StreamWriter
        Dim FilReadWt As StreamReader
        Dim FilReadBk As StreamReader
        Dim StrReadWt, strReadBk As String
        ' Both arrays have seven elements, so indexes 1 to 6 match the six lines in each file.
        Dim StrNinsyoWt(6), strNinsyoBk(6) As String
        Dim ConvStr, ConvStrBk As String
        Try
            ' 管理ファイルの内容を復号する
            Dim pass As String = "YOUR_ENCRYPTION_KEY"
            Dim des As New Simple3Des(pass)

            ' トークンの情報を取得
            For i As Integer = 1 To 6  ' 検証データを配列にセット
                StrNinsyoWt(i) = ""
                strNinsyoBk(i) = ""
            Next
            FilReadWt = New StreamReader(StrWtPath)
            FilReadBk = New StreamReader(StrBkPath)
            ' A file with fewer than six lines makes ReadLine return Nothing.
            ' Convert.FromBase64String then throws, and the Catch below returns False.
            For idex As Integer = 1 To 6  ' ファイルを読み込んで復号する
                StrReadWt = FilReadWt.ReadLine()
                strReadBk = FilReadBk.ReadLine()
                StrNinsyoWt(idex) = des.DecryptData(StrReadWt)
                strNinsyoBk(idex) = des.DecryptData(strReadBk)
            Next
            FilReadWt.Close()
            FilReadBk.Close()

            ' 管理ファイルの中のデータをチェックする
            If (StrNinsyoWt(6) <> "Original") Or (strNinsyoBk(6) <> "Back") Then
                '改ざん(x)されています
                If English Then
                    MsgBox("Management file is changed. (x)")
                Else
                    MsgBox("管理ファイルの内容が変更されています。（ｘ）")
                End If
                Return False
            End If

            For i As Integer = 1 To 5   ' ATXと　BAKの照合
                If StrNinsyoWt(i) <> strNinsyoBk(i) Then
                    If English Then
                        MsgBox("Management file is abnormal.")
                    Else
                        MsgBox("管理ファイルの内容が合いません。")
                    End If
                End If
            Next

            ' The product marker in slot 1 must decrypt correctly in both files.
            If (StrNinsyoWt(1) <> "ヘリカル切削") Or (strNinsyoBk(1) <> "ヘリカル切削") Then
                '改ざん(a)されています
                If English Then
                    MsgBox("Management file is changed. (a) ")
                Else
                    MsgBox("管理ファイルの内容が変更されています。（ａ）")
                End If
                Return False
            End If

            ' 現在の日付と、ファイルのチェック日付を照合
            ' チェック日付： StrNinsyoWt(4)  -> DatBk
            Dim DateStr As DateTime
            Dim DatWt, DatBk As DateTime
            Dim DatWktmp As DateTime

            ' 現在の日付
            DateStr = Date.Now

            ' Dates are stored as long date strings with no time part, so parsing gives midnight
            ' of that day. If the stored check date is today, it parses to today at 00:00, and any
            ' time later today passes the check below.
            DatWt = Date.Parse(StrNinsyoWt(3))    ' 初回日時
            DatBk = Date.Parse(StrNinsyoWt(4))
            If DateStr < DatBk Then '現在日時がチェック日より前ならば戻している
                '日付が戻っています
                If English Then
                    MsgBox("The Date is set back!")
                Else
                    MsgBox("日付が戻っています。")
                End If
                Return False
            End If
            ' チェックファイル初回時刻と最終チェック時刻を比較し、最終チェック時刻が初回時刻より前ならば管理ファイルが壊れている
            If DatBk < DatWt Then   '最終チェック日時が初回日時より前ならばおかしい
                'ファイルが破損している
                If English Then
                    MsgBox("Management file is broken!")
                Else
                    MsgBox("管理ファイルが壊れています。")
                End If
                Return False
            End If

            ' The backup's own check date is tested separately, because the loop above does not
            ' stop on a mismatch between the files.
            DatWktmp = Date.Parse(strNinsyoBk(4))
            If DateStr < DatWktmp Then '現在日時がチェック日より前ならば戻している
                '日付が戻っています
                If English Then
                    MsgBox("The Date is set back!")
                Else
                    MsgBox("日付が戻っています。")
                End If
                Return False
            End If

            ' 正常なので、日付などの情報を更新して、書き込む
            StrNinsyoWt(1) = "ヘリカル切削"
            StrNinsyoWt(2) = CheckVer
            StrNinsyoWt(4) = DateStr.ToLongDateString   ' チェック日時
            StrNinsyoWt(5) = Kosinbi.ToLongDateString   ' 更新日付
            ' Both files are truncated and rewritten from the working file's data, so after a
            ' successful check the two copies match in slots 1 to 5.
            FilRitoWt = New StreamWriter(StrWtPath)
            FilRitoBk = New StreamWriter(StrBkPath)
            For idex As Integer = 1 To 5
                ConvStr = des.EncryptData(StrNinsyoWt(idex))    'データを暗号化する
                FilRitoWt.WriteLine(ConvStr)
                FilRitoBk.WriteLine(ConvStr)
            Next
            ConvStr = des.EncryptData("Original")   ' オリジナルデータ
            FilRitoWt.WriteLine(ConvStr)
            ConvStrBk = des.EncryptData("Back")   ' オリジナルデータ
            FilRitoBk.WriteLine(ConvStrBk)
            FilRitoWt.Close()
            FilRitoBk.Close()
            Return True    ' 正常に終了

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Used when only the working file exists. It checks the product marker and that the stored
    ''' check date is not later than now, but not the sixth line. CheckRight then recreates both
    ''' files.
    ''' </summary>
    Private Function CheckMMFile1() As Boolean
        Dim FilReadWt As StreamReader
        Dim StrReadWt As String
        Dim StrNinsyoWt(6) As String
        Try
            ' 管理ファイルの内容を復号する
            Dim pass As String = "YOUR_ENCRYPTION_KEY"
            Dim des As New Simple3Des(pass)

            ' トークンの情報を取得
            For i As Integer = 1 To 6  ' 検証データを配列にセット
                StrNinsyoWt(i) = ""
            Next
            FilReadWt = New StreamReader(StrWtPath)
            For idex As Integer = 1 To 6  ' ファイルを読み込んで復号する
                StrReadWt = FilReadWt.ReadLine()
                StrNinsyoWt(idex) = des.DecryptData(StrReadWt)
            Next
            FilReadWt.Close()
            If (StrNinsyoWt(1) <> "ヘリカル切削") Then
                '改ざん(a)されています
                If English Then
                    MsgBox("Management file is changed. (a) ")
                Else
                    MsgBox("管理ファイルの内容が変更されています。（ａ）")
                End If
                Return False
            End If
            ' 現在の日付と、ファイルのチェック日付を照合
            Dim DateStr As DateTime
            Dim DatWt As DateTime
            DateStr = Date.Now
            ' チェック日付： StrNinsyoWt(4)  -> Datwt
            DatWt = Date.Parse(StrNinsyoWt(4))
            If DateStr < DatWt Then '現在日時がチェック日より前ならば戻している
                '日付が戻っています
                If English Then
                    MsgBox("The Date is set back!")
                Else
                    MsgBox("日付が戻っています。")
                End If
                Return False
            End If
            Return True    ' 正常に終了
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Mirror of CheckMMFile1 that reads the backup path instead. The result again leads CheckRight
    ''' to recreate both files.
    ''' </summary>
    Private Function CheckMMFile2() As Boolean
        Dim FilReadWt As StreamReader
        Dim StrReadWt As String
        Dim StrNinsyoWt(6) As String
        Try
            ' 管理ファイルの内容を復号する
            Dim pass As String = "YOUR_ENCRYPTION_KEY"
            Dim des As New Simple3Des(pass)

            ' トークンの情報を取得
            For i As Integer = 1 To 6  ' 検証データを配列にセット
                StrNinsyoWt(i) = ""
            Next
            FilReadWt = New StreamReader(StrBkPath)
            For idex As Integer = 1 To 6  ' ファイルを読み込んで復号する
                StrReadWt = FilReadWt.ReadLine()
                StrNinsyoWt(idex) = des.DecryptData(StrReadWt)
            Next
            FilReadWt.Close()
            If (StrNinsyoWt(1) <> "ヘリカル切削") Then
                '改ざん(a)されています
                If English Then
                    MsgBox("Management file is changed. (a) ")
                Else
                    MsgBox("管理ファイルの内容が変更されています。（ａ）")
                End If
                Return False
            End If
            ' 現在の日付と、ファイルのチェック日付を照合
            Dim DateStr As DateTime
            Dim DatWt As DateTime
            DateStr = Date.Now
            ' チェック日付： StrNinsyoWt(4)  -> Datwt
            DatWt = Date.Parse(StrNinsyoWt(4))
            If DateStr < DatWt Then '現在日時がチェック日より前ならば戻している
                '日付が戻っています
                If English Then
                    MsgBox("The Date is set back!")
                Else
                    MsgBox("日付が戻っています。")
                End If
                Return False
            End If
            Return True    ' 正常に終了
        Catch ex As Exception
            Return False
        End Try
    End Function
End Module

' *****************************************
' 　　　暗号クラス
' *****************************************
Public NotInheritable Class Simple3Des
    ''' <summary>
    ''' Each instance keeps one provider, and the constructor sets its Key and IV before any encrypt
    ''' or decrypt call.
    ''' </summary>
    Private TripleDes As New TripleDESCryptoServiceProvider
    ''' <summary>
    ''' Hashes the UTF-16 bytes of the key with SHA-1, which gives 20 bytes, then resizes to the
    ''' requested length. For the default 192-bit key size, length is 24, so ReDim Preserve keeps
    ''' the 20 hash bytes and adds 4 zero bytes. For the 64-bit block size, length is 8, so the hash
    ''' is cut to its first 8 bytes.
    ''' </summary>
    Private Function TruncateHash(
    ByVal key As String,
    ByVal length As Integer) As Byte()

        Dim sha1 As New SHA1CryptoServiceProvider

        ' ハッシュ値を計算する
        Dim keyBytes() As Byte =
            System.Text.Encoding.Unicode.GetBytes(key)
        Dim hash() As Byte = sha1.ComputeHash(keyBytes)

        ' 必要な長さに切り詰める
        ReDim Preserve hash(length - 1)
        Return hash
    End Function
    ''' <summary>
    ''' The key comes from the passphrase. The IV does not depend on the passphrase, so every
    ''' instance uses the same IV.
    ''' </summary>
    Sub New(ByVal key As String)
        ' キーと初期化ベクタを設定する
        TripleDes.Key = TruncateHash(key, TripleDes.KeySize \ 8)
        TripleDes.IV = TruncateHash("", TripleDes.BlockSize \ 8)
    End Sub
    ''' <summary>
    ''' Encrypts UTF-16 text with the provider's default CBC mode and PKCS7 padding, then
    ''' Base64-encodes the result. For example, "Back" is 8 bytes, is padded to 16, and becomes a
    ''' 24-character string.
    ''' </summary>
    Public Function EncryptData(
        ByVal plaintext As String) As String

        ' 文字列をバイト型配列に変換する
        Dim plaintextBytes() As Byte =
            System.Text.Encoding.Unicode.GetBytes(plaintext)

        ' 暗号化するためのストリームを構築する
        Dim ms As New System.IO.MemoryStream
        Dim encStream As New CryptoStream(ms,
            TripleDes.CreateEncryptor(),
            System.Security.Cryptography.CryptoStreamMode.Write)

        ' 書き込み
        encStream.Write(plaintextBytes, 0, plaintextBytes.Length)
        ' Without this call the padded last block would never reach the MemoryStream, and the
        ' output would be short.
        encStream.FlushFinalBlock()

        ' 暗号化されたデータを文字列に変換する
        Return Convert.ToBase64String(ms.ToArray)
    End Function
    ''' <summary>
    ''' Reverses EncryptData. Bad Base64 throws FormatException, and wrong padding or a wrong key
    ''' throws CryptographicException. The callers here catch both and return False.
    ''' </summary>
    Public Function DecryptData(
        ByVal encryptedtext As String) As String

        ' 暗号化された文字列をバイト型配列に変換する
        Dim encryptedBytes() As Byte =
            Convert.FromBase64String(encryptedtext)

        ' 暗号化されたデータを書き込むためのストリームを構築する
        Dim ms As New System.IO.MemoryStream
        Dim decStream As New CryptoStream(ms,
            TripleDes.CreateDecryptor(),
            System.Security.Cryptography.CryptoStreamMode.Write)

        ' 書き込み（復号化）
        decStream.Write(encryptedBytes, 0, encryptedBytes.Length)
        ' Flushing completes decryption and removes the padding, so ms holds exactly the original
        ' UTF-16 bytes.
        decStream.FlushFinalBlock()

        ' 復号化されたデータを文字列に変換する
        Return System.Text.Encoding.Unicode.GetString(ms.ToArray)
    End Function
End Class
