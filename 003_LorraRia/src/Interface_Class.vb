' Provides three independent helpers: a per-day weather code store, a six-label day-cycle name
' derived from the Japanese lunisolar calendar, and aspect-preserving picture size calculations.
' Weather keeps one Short per day in a random-access file, where the record number is the count of
' days since 1 Jan 2000, and maps a stored code to a PNG in an image folder. Each Weather read or
' write opens the file, does its work and closes it again, so no file handle stays open between
' calls. RokuyoClass turns a date string into one of six labels. PhotoSizeFit resizes a target
' control, or fills ByRef outputs, so that an image fits a bounding box.
Imports System.IO
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Windows.Forms
Imports System.ComponentModel
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.Globalization

' 天気処理クラス
Public Class Weather

    ''' <summary>
    ''' Image for the last date read, or Nothing when there is no file, no record, a zero code or no
    ''' loadable PNG.
    ''' </summary>
    Private WeatherMark As Image
    ''' <summary>
    ''' Raw code from the last read, where 0 means no weather is stored for that date.
    ''' </summary>
    Private WeatherMarkIdx As Integer
    ''' <summary>
    ''' Each record holds a single Short, so Len of this structure fixes the random-file record
    ''' length used for opening and for counting records.
    ''' </summary>
    Dim weatherFileRec As weatherFileRecTemplate
    Dim weatherFileRecNo As Integer
    ''' <summary>
    ''' File number from FreeFile, valid only between weatherFileOpenSub and weatherFileCloseSub.
    ''' </summary>
    Dim weatherFileNo As Short
    Dim weatherFile As String
    Dim splWeatherImageFolder As String

    Public Structure weatherFileRecTemplate
        Dim weatherData As Short
    End Structure
    Public Sub New(ByVal weatherFile As String, ByVal splWeatherImageFolder As String)
        Me.weatherFile = weatherFile
        Me.splWeatherImageFolder = splWeatherImageFolder

    End Sub
    Public Sub New(ByVal weatherFile As String)
        Me.weatherFile = weatherFile
        Me.splWeatherImageFolder = splWeatherImageFolder
    End Sub
    Public ReadOnly Property WeatherMarkPro() As Image
        Get
            Return WeatherMark
        End Get
    End Property
    Public ReadOnly Property WeatherMarkIdxPro() As Integer
        Get
            Return WeatherMarkIdx
        End Get
    End Property
    '天気データの読み込み
    Public Sub weatherDataRead(ByRef yyyymmdd As String)

        Dim weatherImageFile As String
        ' Resets both outputs first so that an early exit does not leave values from an earlier
        ' date.
        WeatherMark = Nothing
        WeatherMarkIdx = 0

        If Not File.Exists(weatherFile) Then Exit Sub
        weatherFileOpenSub()
        ' The date string goes to CDate as is, unlike weatherDataWrite, which first splits
        ' yyyymmdd; the day count is the record number, so 2000-01-02 gives 1 and 1 Jan 2000 or
        ' earlier gives 0 or less and is skipped.
        weatherFileRecNo = DateDiff(DateInterval.Day, #1/1/2000#, CDate(yyyymmdd))
        ' Integer division of the file length by the record length gives the count of whole
        ' records present.
        Dim recCount As Integer = FileSystem.LOF(weatherFileNo) \ Len(weatherFileRec)
        If recCount >= weatherFileRecNo And weatherFileRecNo > 0 Then
            FileGet(weatherFileNo, weatherFileRec, weatherFileRecNo)
            WeatherMarkIdx = weatherFileRec.weatherData
            If WeatherMarkIdx > 0 Then
                ' The file name is built from the code minus one, padded to two digits; for
                ' example code 3 gives A02.png in splWeatherImageFolder.
                weatherImageFile = Path.Combine(splWeatherImageFolder, "A" & Format(WeatherMarkIdx - 1, "00") & ".png")
                If File.Exists(weatherImageFile) Then
                    Try
                        ' A file that exists but cannot be decoded as an image leaves WeatherMark
                        ' as Nothing rather than raising.
                        WeatherMark = Image.FromFile(weatherImageFile)
                    Catch ex As Exception
                        WeatherMark = Nothing
                    End Try
                Else
                    WeatherMark = Nothing
                End If
            End If
        End If
        weatherFileCloseSub()
    End Sub
    '天気データの書き込み
    Sub weatherDataWrite(ByRef yyyymmdd As String, ByRef weathersave As Integer)
        Dim recCount As Integer
        weatherFileOpenSub()

        ' Splits yyyymmdd into yyyy/mm/dd before the date conversion; for example 20240105 becomes
        ' 2024/01/05.
        weatherFileRecNo = DateDiff(DateInterval.Day, #1/1/2000#, CDate(Left(yyyymmdd, 4) & "/" & Mid(yyyymmdd, 5, 2) & "/" & Right(yyyymmdd, 2)))
        If weatherFileRecNo > 0 Then
            recCount = FileSystem.LOF(weatherFileNo) \ Len(weatherFileRec)
            ' Writing past the end fills the gap with zero records so every earlier day reads back
            ' as no weather; for example, with 3 records and target record 6, records 4 and 5 get
            ' 0 and then record 6 gets the value.
            If weatherFileRecNo > recCount Then
                Do Until weatherFileRecNo = recCount + 1
                    recCount += 1
                    weatherFileRec.weatherData = 0
                    FilePut(weatherFileNo, weatherFileRec, recCount)
                Loop
            End If
            ' CShort raises an overflow error for values outside the Short range.
            weatherFileRec.weatherData = CShort(weathersave)
            FilePut(weatherFileNo, weatherFileRec, weatherFileRecNo)
        End If
        weatherFileCloseSub()
    End Sub
    '天気ファイルオープンルーチン
    Sub weatherFileOpenSub()
        If File.Exists(weatherFile) Then
            ' Resetting the attributes to Normal and then Archive clears any read-only flag before
            ' the file is opened in a mode that is also written through.
            File.SetAttributes(weatherFile, FileAttributes.Normal)
            File.SetAttributes(weatherFile, FileAttributes.Archive)
        End If
        weatherFileNo = CShort(FreeFile())
        ' OpenMode.Random creates the file if it is missing; record numbers for FileGet and
        ' FilePut start at 1.
        FileOpen(weatherFileNo, weatherFile, OpenMode.Random, , , Len(weatherFileRec))
    End Sub
    '天気ファイルクローズルーチン
    Sub weatherFileCloseSub()
        Dim weatherCloseFile(0) As Integer
        weatherCloseFile(0) = weatherFileNo
        FileClose(weatherCloseFile)
    End Sub

End Class

' 六曜クラス
Public Class RokuyoClass
    Dim yyyymmdd As String
    Public Sub New(ByVal yyyymmdd As String)
        Me.yyyymmdd = yyyymmdd
    End Sub

    Public ReadOnly Property RokuyoStringPro() As String
        Get
            ' The stored string is converted on every read of the property, so a string that CDate
            ' cannot parse raises here, outside the Try in SetJapaneseLunisolar.
            Return SetJapaneseLunisolar(CDate(yyyymmdd))
        End Get
    End Property

    Public Function SetJapaneseLunisolar(ByVal selectDay As Date) As String
        Dim strLunisolar As String = ""
        Try
            Dim jp As New JapaneseLunisolarCalendar()
            Dim month As Integer = jp.GetMonth(selectDay)
            Dim day As Integer = jp.GetDayOfMonth(selectDay)
            ' GetLeapMonth returns the index of the leap month within that lunisolar year, or 0
            ' when the year has none.
            Dim leap As Integer = jp.GetLeapMonth(jp.GetYear(selectDay), jp.GetEra(selectDay))

            ' In a leap year, months from the leap month on are indexed one higher than their
            ' traditional number, so one is subtracted; the leap month itself then takes the
            ' number of the month it repeats.
            If leap > 0 And month - leap >= 0 Then
                month -= 1
            End If
            ' The label is fixed by (month + day) mod 6; for example lunisolar month 1, day 1
            ' gives 2, which is 先勝.
            Dim unyoCode As Integer = (month + day) Mod 6
            Select Case unyoCode
                Case 0
                    strLunisolar = "大安"
                Case 1
                    strLunisolar = "赤口"
                Case 2
                    strLunisolar = "先勝"
                Case 3
                    strLunisolar = "友引"
                Case 4
                    strLunisolar = "先負"
                Case 5
                    strLunisolar = "仏滅"
            End Select
        Catch ex As Exception

        End Try
        ' Any exception from the calendar leaves the result as an empty string.
        Return strLunisolar
    End Function


End Class
''' <summary>
''' 写真の読込み時のサイズ調整
''' </summary>
''' <remarks></remarks>
Public Class PhotoSizeFit

    ''' <summary>
    ''' PictureBoxの読み込み時のサイズを指定された大きさに納まるのであればそのままの大きさ
    ''' 納まらない場合は最大に設定した縦幅または横幅でアスペクト比を維持したまま縮小する。
    ''' </summary>
    ''' <param name="orgImage">写真情報が張り付けられるオブジェクト(コンパイル時にオブジェクト確定)</param>
    ''' <param name="tarPicBox">orgImageの情報をコピー後のオブジェクト</param>
    ''' <param name="tarImgMaxWidth">横幅最大値</param>
    ''' <param name="tarImgMaxHeight">縦幅最大値</param>
    ''' <remarks></remarks>
    Public Sub c(ByRef orgImage As Object, ByRef tarPicBox As Object, ByVal tarImgMaxWidth As Integer, ByVal tarImgMaxHeight As Integer)
        Dim orgImageWork As System.Drawing.Image = Nothing
        Dim wkint As Integer
        ' Accepts either a PictureBox, whose Image is used, or an Image directly; any other
        ' object, or a PictureBox with no image, ends the method with no change.
        If TypeOf orgImage Is PictureBox Then
            orgImageWork = CType(orgImage, System.Windows.Forms.PictureBox).image
        End If
        If TypeOf orgImage Is Image Then
            orgImageWork = CType(orgImage, System.Drawing.Image)
        End If
        If orgImageWork Is Nothing Then
            Exit Sub
        End If
        ' Only an image strictly smaller than the box in both dimensions keeps its own size.
        If orgImageWork.Width < tarImgMaxWidth And orgImageWork.Height < tarImgMaxHeight Then
            tarPicBox.Width = orgImageWork.Width
            tarPicBox.Height = orgImageWork.Height
        Else
            ' The width is first computed as if the height were scaled to the maximum; for example
            ' 4000x3000 into 800x600 gives 800, which fits, so the result is 800x600.
            wkint = orgImageWork.Width * tarImgMaxHeight / orgImageWork.Height
            ' When a height-fitted width would be too wide, the width is fitted instead; for
            ' example 1000x200 into 800x600 gives 3000 here, so the result is 800x160.
            If wkint > tarImgMaxWidth Then
                tarPicBox.Width = tarImgMaxWidth
                tarPicBox.Height = orgImageWork.Height * tarImgMaxWidth / orgImageWork.Width
            Else
                tarPicBox.Width = wkint
                tarPicBox.Height = tarImgMaxHeight
            End If
        End If
    End Sub
    ''' <summary>
    ''' PictureBoxの読み込み時のサイズをフォームの高さにあわせて縦幅に合わせて高さ調整とともに横幅も計算でアスペクト比を維持して縮小する。
    ''' </summary>
    ''' <param name="orgImage">写真情報が張り付けられたPictureBox</param>
    ''' <param name="tarPicBox">orgImageの情報のコピー後の　PictureBox</param>
    ''' <param name="tarImgMaxHeight">高さ最大値</param>
    ''' <remarks></remarks>
    Public Sub PhotoSizeFit2(ByRef orgImage As Object, ByRef tarPicBox As System.Windows.Forms.PictureBox, ByVal tarImgMaxHeight As Integer)
        Dim orgImageWork As System.Drawing.Image = Nothing
        If TypeOf orgImage Is PictureBox Then
            orgImageWork = CType(orgImage, System.Windows.Forms.PictureBox).image
        End If
        If TypeOf orgImage Is Image Then
            orgImageWork = CType(orgImage, System.Drawing.Image)
        End If
        If orgImageWork Is Nothing Then
            Exit Sub
        End If
        ' Images that are less than 4 pixels below the maximum height are still scaled to the
        ' maximum; the width is then not bounded.
        If orgImageWork.Height < tarImgMaxHeight - 4 Then
            tarPicBox.Height = orgImageWork.Height
            tarPicBox.Width = orgImageWork.Width
        Else
            tarPicBox.Height = tarImgMaxHeight
            ' For example a 1200x900 image with a maximum height of 600 becomes 800x600.
            tarPicBox.Width = CInt((orgImageWork.Width * tarImgMaxHeight) / orgImageWork.Height)
        End If
    End Sub
    ''' <summary>
    ''' PictureBoxの読み込み時のサイズを指定された大きさに納まるのであればそのままの大きさ
    ''' 納まらない場合は最大に設定した縦幅または横幅に合わせてアスペクト比を維持したまま縮小する。
    ''' </summary>
    ''' <param name="orgImage">写真情報</param>
    ''' <param name="ImageWidth">読み込み後の横幅</param>
    ''' <param name="ImageHeight">読み込み後の縦幅</param>
    ''' <param name="AreaWidth">最大横幅</param>
    ''' <param name="AreaHeight">最大縦幅</param>
    ''' <remarks></remarks>
    Public Sub PhotoSizeFit3(ByVal orgImage As System.Drawing.Image, ByRef ImageWidth As Integer, ByRef ImageHeight As Integer, ByVal AreaWidth As Integer, ByVal AreaHeight As Integer)
        Dim RatioX As Single
        Dim RatioY As Single
        Dim Ratio As Single
        ' A Nothing image leaves ImageWidth and ImageHeight at the values the caller passed in.
        If Not orgImage Is Nothing Then
            If orgImage.Width <= AreaWidth And orgImage.Height <= AreaHeight Then
                ImageWidth = orgImage.Width
                ImageHeight = orgImage.Height
            ElseIf orgImage.Width <= AreaWidth And orgImage.Height > AreaHeight Then
                ImageWidth = CInt(orgImage.Width * AreaHeight / orgImage.Height)
                ImageHeight = AreaHeight
            ElseIf orgImage.Width > AreaWidth And orgImage.Height <= AreaHeight Then
                ImageWidth = AreaWidth
                ImageHeight = CInt(orgImage.Height * AreaWidth / orgImage.Width)
            Else
                ' When both dimensions are too large, the smaller of the two scale factors is used
                ' so both fit; for example 1600x1200 into 800x800 gives 0.5 and about 0.667, so
                ' the result is 800x600.
                RatioX = CSng(AreaWidth / orgImage.Width)
                RatioY = CSng(AreaHeight / orgImage.Height)
                If RatioX < RatioY Then
                    ImageWidth = AreaWidth
                    ImageHeight = CInt(orgImage.Height * RatioX)
                Else
                    ImageHeight = AreaHeight
                    ImageWidth = CInt(orgImage.Width * RatioY)
                End If
            End If
        End If
    End Sub
End Class
