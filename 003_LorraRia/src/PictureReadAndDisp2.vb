' Builds, for one date folder, the file names, full images, thumbnails and comments that the
' display side shows. PictureRead2 drives it: PicPathAndNameGetSub fills the shared picPath field,
' ordered by the 並び順 section of the folder's date-named .txt INI file or, when that section is
' empty, by scanning picture files. Then, for each path, NormalPicGetSub loads the image,
' ThumbsPicGetSub loads the thumbnail or reuses the image, and PicCommentGetSub reads the comment
' from the same INI file.
Imports System.IO
Imports System.Drawing

Public Class PictureReadAndDisp2

    'FindFirstFileA と FindNextFileA は利用せず、GetPrivateProfileSectionAで取得してしまう事にした。

    '************************************************************************************
    'SubName : PictureRead2
    'Content : 表示すべき画像の列挙と読み込み(全体の使用ルーチン。表示側から呼び出される唯一の関数)
    '議事録勝手表示用に改造版

    'Arguments
    ' picKensu      : 画像の個数を返して来る　
    ' picImage()    : FileAndPictureGetSub2 で取得した通常サイズの画像配列を返して来る           (1～maxKensu件)
    ' picThumbs()   : FileAndPictureGetSub2 で取得したサムネイル用拡大縮小済み画像配列を返して来る   (1～maxKensu件)         
    ' picComment()  : FileAndPictureGetSub2 で取得したコメント配列（ファイル別）を返して来る(1～maxKensu件)
    ' Hizuke()      : 仕様中の日付(なくてもいい)
    ' ImageFolder   : 必須(画像格納のType1:imageフォルダの別途路)
    ' ThumbsFolder  : 必須（村画像格納のType1:thumbsフォルダの別途路)
    '
    'ReturnValue    : なし
    '
    '         　　日付記載の無いType3のフォルダに入っているPicture画像のリストを作成し、
    '         　　フォルダ名0からMaxKensuバイト分のデータ配列を返答する
    '
    '*************************************************************************************
    Public Sub PictureRead2(ByRef picKensu As Integer, ByRef picFileName() As String, ByRef picImage() As Image, ByRef picThumbs() As Image, ByRef picComment() As String, ByRef Hizuke As String, ByVal ImageFolder As String, ByVal ThumbsFolder As String)
        Dim Ct1 As Integer
        Dim folderPathW As String
        Dim thumbsPathW As String

        '0.カウンタを0に
        picKensu = 0

        'できたフォルダ名を作る
        folderPathW = ImageFolder & Hizuke & "\"
        ' The date is appended directly, so both folders must end with a separator: "C:\img\" with
        ' "20120101" gives "C:\img\20120101\", and comments come from
        ' "C:\img\20120101\20120101.txt".
        thumbsPathW = ThumbsFolder & Hizuke & "\"

        '1.リストの作成(該当フォルダがない場合はバイパス)
        If System.IO.Directory.Exists(folderPathW) = True Then

            ' When the folder is missing, picKensu stays 0 and the arrays are untouched; otherwise
            ' the field picPath is filled ByRef and its first picKensu entries hold the paths in
            ' display order.
            Call PicPathAndNameGetSub(folderPathW, Hizuke, picKensu, picPath)

            '2.その数の分だけ、FileAndPictureGetSub2を呼び出し配列にいれる
            For Ct1 = 0 To picKensu - 1

                ' The caller's arrays are not resized here and need at least picKensu elements;
                ' clearing keeps a comment from an earlier call when the key is absent.
                picImage(Ct1) = Nothing
                picThumbs(Ct1) = Nothing
                picComment(Ct1) = Nothing

                picFileName(Ct1) = System.IO.Path.GetFileName(picPath(Ct1))

                ' Loaded first because ThumbsPicGetSub falls back to this same Image object when
                ' no thumbnail file exists.
                Call NormalPicGetSub(picPath(Ct1), picImage(Ct1))
                Call ThumbsPicGetSub(thumbsPathW, picPath(Ct1), picThumbs(Ct1), picImage(Ct1))
                ' The comment key is the bare file name. When the key is absent, the entry is
                ' left as Nothing.
                Call PicCommentGetSub(picFileName(Ct1), picComment(Ct1), folderPathW & Hizuke & ".txt")

            Next Ct1
        End If
    End Sub


    '**********************************************************************
    'SubName : PictureFilelistgetSub2
    'Content : フォルダ内のファイルリスト作成
    ' picFolderPath     : 必須(対象となるフォルダが別途渡されてくる：エラーチェックは行わない)
    ' Hizuke            : 必須
    ' pCt1              : 必須(画像の個数を返して来る)
    ' picPath           : 必須(取得したファイル名のリスト)
    '
    'ReturnValue    : なし
    '
    'Note : フォルダ内にあるファイルのパスリストを作成する
    '*** Picture用、サムネイル対応済み版
    '*** フォルダを読み込んで、取得してくるだけだけど、移植が楽だろうと暫定版で作成しておいた
    '************************************************************************
    Private picPath() As String 'メンバー変数としておく（ただの暫定）

    ''' <summary>
    ''' Slashes are removed from Hizuke here, so "2012/01/01" reads "20120101.txt"; the count is
    ''' capped by the PicMaxKensu registry setting (default 99), and further entries are ignored.
    ''' </summary>
    Public Sub PicPathAndNameGetSub(ByVal picFolderPath As String, ByVal Hizuke As String, ByRef pCt1 As Integer, ByRef picPath() As String)
        '2010/09/18 V2.70 picPathを確保して呼ぶ仕様の中止を中止いする（一覧表示対応の為)

        Dim picMaxKensu As Integer  '最大個数

        Dim returnLen As Integer

        Dim zenndataW3 As String '一行データワーク

        Dim IniLine() As String


        Const SECTION_NAME = "並び順"

        Dim PicList As String
        Dim PicLists() As String

        Dim Ct2 As Integer


        '20120211 画像最大読み込み件数（1日最大数)
        picMaxKensu = GetSetting("TALNOREL_Diary.NP", "Photo", "PicMaxKensu", 99)

        '20121207 ex  'これで 20120101って形式になる
        Hizuke = Hizuke.Replace("/", "")

        '0. ファイル個数のクリア
        pCt1 = 0

        '1.iniファイルの内容を読みこんでみる
        zenndataW3 = New String(Chr(0), 2048)
        ' The section comes back as key=value strings, each ended by a null, with one more null
        ' after the last; prefilling with nulls makes an empty or missing section an all-null
        ' buffer.
        returnLen = GetPrivateProfileSection(SECTION_NAME, zenndataW3, Len(zenndataW3), picFolderPath & Hizuke & ".txt")

        '１に該当する記述がある場合、文字列を取得し、ピックアップする

        PicList = Left(zenndataW3, InStr(1, zenndataW3, (Chr(0) & Chr(0)), CompareMethod.Binary) - 1)

        ' Cutting at the first double null keeps just the pairs; an all-null buffer gives InStr 1,
        ' hence an empty list, which selects the folder scan.
        If PicList <> "" Then

            '2a.並び順に該当するデータがある場合(割り付け時)
            PicLists = Split(PicList, Chr(0))
            For Ct2 = 0 To PicLists.GetUpperBound(0)
                IniLine = Split(PicLists(Ct2), "=")
                ' Keys are ignored and lines without "=" are skipped; the text between the first
                ' and second "=" is the file name, relative to the folder.
                If IniLine.GetUpperBound(0) >= 1 Then
                    If pCt1 < picMaxKensu Then
                        ReDim Preserve picPath(pCt1)

                        picPath(pCt1) = picFolderPath & IniLine(1)
                        pCt1 = pCt1 + 1
                    End If
                End If
            Next Ct2
        Else
            '2b.並び順に該当するデータがないか、内容が不正の場合（割り付けナシの場合	）
            Dim strArray As String()
            ' Files come in Directory.GetFiles order and pass a case-insensitive extension test,
            ' so "A.JPG" qualifies but ".jpeg" does not.
            strArray = System.IO.Directory.GetFiles(picFolderPath)

            Dim strItem As String
            For Each strItem In strArray
                If LCase(System.IO.Path.GetExtension(strItem)) = ".jpg" Or _
                    LCase(System.IO.Path.GetExtension(strItem)) = ".gif" Or _
                    LCase(System.IO.Path.GetExtension(strItem)) = ".bmp" Or _
                    LCase(System.IO.Path.GetExtension(strItem)) = ".png" Then

                    If pCt1 < picMaxKensu Then
                        ReDim Preserve picPath(pCt1)
                        picPath(pCt1) = strItem
                        pCt1 = pCt1 + 1
                    End If
                End If
            Next
        End If
    End Sub

    '**********************************************************************************
    'SubName : PicCommentGetSub
    'Content : コメントの取得
    ' picFileName : 文字に変換されたファイル名
    '  picComment : フォルダ内ファイルコメント(1～MaxKensu件)
    '    picPath  : 該当する識別子の入ったINIファイル
    '
    'ReturnValue    : なし
    '
    '          フォルダ内ファイルコメントをComment配列として返す
    '***** TypeB、複数コメント用
    '*** 1つのiniファイルに複数のコメントを持つタイプ。
    '***** TypeB 画像の部分だけ切りだした 2010/04/18 TypeAは悪のPicCommentGetSubAへ変更
    Public Sub PicCommentGetSub(ByRef picFileName As String, ByRef picComment As String, ByVal picPath As String)

        Dim picCommentW As String   'コメント内容ワーク
        Dim IniKeyFileW As String   'INIファイル名内容ワーク
        Dim Retcode As Integer      '戻り値コード確認

        Const Sub_Name = "記念写真コメント"

        Try
            '0.ワーク変数の設定
            picCommentW = New String(Chr(0), 2048)   'コメント全体
            ' GetPrivateProfileString returns the characters copied; a missing key copies the
            ' empty default and returns 0, leaving picComment as passed, while a found value is
            ' cut at the buffer's first null.
            IniKeyFileW = picFileName

            '1.該当するiniファイルを読み込む
            Retcode = GetPrivateProfileString(Sub_Name, IniKeyFileW, "", picCommentW, Len(picCommentW), picPath)

            '2.戻り値に応じた処理を行う
            If Retcode <> 0 Then
                '読み込み成功の場合picCommentWからピックアップ(該当部分が無ければ未登録)
                picComment = Left(picCommentW, (InStr(picCommentW, Chr(0), CompareMethod.Binary) - 1))
            Else
                '読み込み失敗(No File)･･･通常では発生しない 
            End If

        Catch ex As Exception
            picComment = "読み込めないコメントがありました"
        End Try


    End Sub
    '****************************************************************
    'SubName : NormalPicGetSub
    'Content : 通常画像の取得
    ' picPath   : フォルダ名(引数:必須)
    ' picFile   : ファイル名(引数:必須)
    ' picImage  : 画像があった場合、Image 型の画像データを返す
    ' 
    'ReturnValue    : なし
    'Note : 引数で渡されるフォルダにある指定された名前のファイルを確認、取得する。
    '       無い場合は該当無しエラー画像を返す。　Imageクラスを利用した場合
    '******************************************************************************
    Public Sub NormalPicGetSub(ByVal picpath As String, ByRef picImage As Image)
        Dim fsr As FileStream

        ' A missing, locked or undecodable file lands in the catch and yields loadFail, so
        ' picImage is always set.
        Try
            '1work　指定したパスのファイルを見にいく
            fsr = New System.IO.FileStream(picpath, IO.FileMode.Open, IO.FileAccess.Read)
            ' GDI+ needs the source stream open for the Image's life, so the file is copied to
            ' memory and closed at once rather than left locked.
            Try
                '２．Image　fsr作成したストリームをImegeに渡し、picture作成
                picImage = Image.FromStream(StreamToMemory(fsr), True, True)       '*** Imageクラスで作成する時pictureイメージを作成する *** 
            Finally
                fsr.Close()
            End Try

        Catch ex As Exception

            'エラー作成画像で見つからないことを表わす
            picImage = My.Resources.loadFail

        End Try

    End Sub

    '****************************************************************
    'SubName : ThumbsPicGetSub
    'Content : サムネイルリスト作成サブ
    '   ThumbsPathW : サムネイル用フォルダがある場合にパスが渡されてくる 
    '   picpath     : この日付以外の日付のデータもtakepicから流れてくる
    '   picThumbs   : サムネイル用表示画像
    '   picImage    :　サムネイルが無かった場合通常の画像をコピーする場合の通常の画像
    '
    ' ReturnValue    : なし
    '*Sub   : ThumbsPicGetSub
    '*Note  : サムネイルファイルを取得する
    '****************************************************************************
    Public Sub ThumbsPicGetSub(ByVal ThumbsPathW As String, ByVal picpath As String, ByRef picThumbs As Image, ByRef picImage As Image)
        ' The thumbnail reuses the file name in the thumbnail folder: "C:\thumbs\20120101\" with
        ' "C:\img\20120101\a.jpg" gives "C:\thumbs\20120101\a.jpg".
        Dim thumbsPicPathW As String
        Dim fstmp As FileStream

        'サムネイルファイルパスを作って
        thumbsPicPathW = ThumbsPathW & System.IO.Path.GetFileName(picpath)

        'Filestream を使って高速読込
        If System.IO.File.Exists(thumbsPicPathW) Then
            '①存在するファイル指定時は読み込み
            '①成功時はサムネイルファイルを設定
            Try
                ' An unreadable thumbnail shows loadFail; a missing one makes both arrays
                ' reference one Image, so disposing either affects the other.
                fstmp = New System.IO.FileStream(thumbsPicPathW, IO.FileMode.Open, IO.FileAccess.Read)
                Try
                    'Filestream を使って高速読込
                    picThumbs = Image.FromStream(StreamToMemory(fstmp), True, True)
                Finally
                    fstmp.Close()
                End Try

                '②～ファイル読み込み失敗の場合は、エラー画像とする

            Catch ex As Exception
                'エラー作成画像で見つからないことを表わす
                picThumbs = My.Resources.loadFail
            End Try
        Else
            '①存在しない場合はnomal  (2010/09/22)
            picThumbs = picImage
        End If

    End Sub


    ''' <summary>
    ''' Copies from the file's current position and rewinds to 0 so Image.FromStream reads from the
    ''' start; the MemoryStream is left open for the Image.
    ''' </summary>
    Private Shared Function StreamToMemory(ByVal fs As FileStream) As MemoryStream
        Dim ms As New MemoryStream()
        fs.CopyTo(ms)
        ms.Position = 0
        Return ms
    End Function

End Class
