''' <summary>
''' 記念日フォーム (frmMain, frmInput) が共有する状態。
''' </summary>
Module Module1
    Friend xmlDoc As System.Xml.XmlDocument
    Friend xmlRoot As System.Xml.XmlElement
    Friend xmlNode As System.Xml.XmlElement
    Friend xmlText As System.Xml.XmlText
    Friend kinenbiXmlFile As String
    Friend updateSw As Boolean
    Friend perDPIX As Single
    Friend perDPIY As Single
    Friend frm1 As frmMain
    Friend MainBgColor As Color
    Friend BaseColor As Color
    Friend BaseMiddleColor As Color
    Friend BaseMiddleColor2 As Color
    Friend BaseLightColor As Color
End Module
