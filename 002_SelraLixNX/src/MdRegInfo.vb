' Keeps a small key/value settings store in one shared XmlDocument, where each entry is an element
' named after its section, with a key attribute and the value as its text. RegInfoInitializeSub
' loads the store from RegInfoXmlFile, first creating a file with only the root if none exists.
' GetRegInfo and SaveRegInfo read and change entries in memory only, and RegInfoXmlSaveSub writes
' the whole document back. The initializer must run before any get or save, since both query
' xmlRegDoc and saving appends to xmlRegRoot.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Text
Imports System.Xml

Module MdRegInfo

    ''関数内共通Ｘｍｌドキュメント
    Public xmlRegDoc As Xml.XmlDocument
    ''' <summary>
    ''' Parent element for new entries; only RegInfoInitializeSub assigns it.
    ''' </summary>
    Public xmlRegRoot As XmlElement
    Public xmlRegNode As XmlElement
    Public xmlRegNode1 As XmlElement
    Public xmlRegNode2 As XmlElement
    Public xmlRegAttr1 As XmlAttribute
    Public xmlRegAttr2 As XmlAttribute
    ''' <summary>A settings document with its root and no entries.</summary>
    Private Const EmptyRegInfoXml As String = "<?xml version='1.0' encoding='shift_jis'?><MyPlanNxRegInfoRoot></MyPlanNxRegInfoRoot>"

    ''' <summary>RegInfoを初期化する</summary>
    Public Sub RegInfoInitializeSub()

        xmlRegDoc = New Xml.XmlDocument

        ' ━｜XMLファイルの存在チェック
        If Not File.Exists(RegInfoXmlFile) Then
            ' ┣XMLファイルが存在しない
            ' ┗RegInfoXMLファイル新規作成
            Try
                ' Save follows the encoding in the declaration, so the new file is written as
                ' shift_jis and matches the reader below.
                xmlRegDoc.LoadXml(EmptyRegInfoXml)
                xmlRegDoc.Save(RegInfoXmlFile)
            Catch e As XmlException
                MsgBox("RegInfoXMlファイルの初期化の際にエラーが発生しました。" & vbCrLf & e.ToString, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground)
                Return
            End Try
        End If

        ' RegInfoXMLファイルのロード
        Try
            ' XmlDocument.Load from a TextReader uses the reader's encoding rather than the
            ' declaration, so the file is always decoded as SHIFT_JIS.
            Using strmRdr As New StreamReader(RegInfoXmlFile, System.Text.Encoding.GetEncoding("SHIFT_JIS"))
                xmlRegDoc.Load(strmRdr)
            End Using
            ' SaveRegInfo appends new entries to this root, so the root must be set before any
            ' save.
            xmlRegRoot = xmlRegDoc.DocumentElement
        Catch e As Exception
            ' On a read or parse failure the store restarts empty in memory; the broken file stays
            ' on disk until RegInfoXmlSaveSub overwrites it.
            MsgBox("RegInfoXMLファィルが壊れているようです。" & vbCrLf & vbCrLf & e.ToString, MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question)
            xmlRegDoc = New Xml.XmlDocument
            xmlRegDoc.LoadXml(EmptyRegInfoXml)
            xmlRegRoot = xmlRegDoc.DocumentElement
        End Try

    End Sub

    ''' <summary>終了時にXMLを保存する</summary>
    Public Sub RegInfoXmlSaveSub()

        ' If the MyPlanPath folder is gone, nothing is written and in-memory changes are lost.
        If Directory.Exists(MyPlanPath) Then
            Try
                xmlRegDoc.Save(RegInfoXmlFile)
            Catch e As XmlException
                MsgBox("RegInfoXmlファイルの更新の際エラーが発生しました。" & vbCrLf & vbCrLf & e.ToString, MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question)
            End Try
        End If

    End Sub

    ''' <summary>RegInfoを保存する</summary>
    ''' <param name="pSection">指定されたセクションに</param>
    ''' <param name="pKey">キー（key）を</param>
    ''' <param name="pValue">値（Value）にする</param>
    Public Sub SaveRegInfo(ByVal pSection As String, ByVal pKey As String, ByVal pValue As String)

        Dim xmlElmt As XmlElement
        ' Section "Window" with key "Top" builds //Window[@key='Top'], which matches at any depth;
        ' with duplicates only the first match is found.
        xmlElmt = CType(xmlRegDoc.SelectSingleNode("//" & pSection & "[@key='" & pKey & "']"), XmlElement)

        If xmlElmt Is Nothing Then
            xmlRegNode2 = xmlRegDoc.CreateElement(pSection)
            xmlRegAttr2 = xmlRegDoc.CreateAttribute("key")
            xmlRegAttr2.Value = pKey
            xmlRegNode2.Attributes.Append(xmlRegAttr2)
            xmlRegNode2.AppendChild(xmlRegDoc.CreateTextNode(pValue))
            xmlRegRoot.AppendChild(xmlRegNode2)
        Else
            ' Setting InnerText replaces all existing content of the entry with one text node.
            xmlElmt.InnerText = pValue
        End If

    End Sub

    ''' <summary>RegInfo情報を取得する</summary>
    ''' <param name="pSection">セクション</param>
    ''' <param name="pKey">キー（key）</param>
    ''' <param name="pValue">デフォルト値</param>
    ''' <returns>取得したデータ</returns>
    Public Function GetRegInfo(ByVal pSection As String, ByVal pKey As String, ByVal pValue As String) As String

        Dim xmlElmt As XmlElement
        xmlElmt = CType(xmlRegDoc.SelectSingleNode("//" & pSection & "[@key='" & pKey & "']"), XmlElement)

        If xmlElmt Is Nothing Then
            ' Only a missing entry yields the caller's default; a stored empty value comes back as
            ' "".
            Return pValue
        Else
            Return xmlElmt.InnerText
        End If

    End Function

End Module
