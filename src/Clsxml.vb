Imports System.Xml
''' <summary>
''' An XML file (rule, filter, book, queue or bookmark file): a Root element holding one child per
''' section or book, each holding named entries; every change is saved to disk immediately.
''' </summary>
Public Class Clsxml
    Private mXmlDoc As New XmlDocument
    Private XmlFile As String
    Public Sub New(ByVal File As String)
        ' A missing file is ignored and leaves the document empty, so the first AddAppNode creates
        ' Root. A file that is there but cannot be read is never saved over: saves then fail.
        On Error Resume Next
        XmlFile = File
        ' With no resolver, loading never fetches external DTDs or entities.
        mXmlDoc.XmlResolver = Nothing
        mXmlDoc.Load(XmlFile)
        If Err.Number <> 0 And IO.File.Exists(File) Then XmlFile = Nothing

    End Sub

    Public Function AddAppNode(ByVal ChildNode As String, ByVal App As String, ByVal AppStr As String) As Boolean
        Dim Before As XmlDocument = mXmlDoc.CloneNode(True)
        Try
            Dim XmlRoot As Object = GetNode(mXmlDoc, "Root")
            Dim Parts As String()
            ' Format is "Node|attr:value|attr:value"; the first part names the book node and the
            ' rest become its attributes.
            Parts = Split(ChildNode, "|")
            Dim MyChildNode As Object = GetNode(XmlRoot, Parts(0)) '找书
            Dim j As Integer

            For j = 1 To UBound(Parts)
                Dim Attr() As String
                Attr = Split(Parts(j), ":", 2)
                ' A part without ":" throws here and returns False; the document goes back to
                ' what it was before the call, so no later save stores the half-built node.
                MyChildNode.SetAttribute(Attr(0), Attr(1))
            Next j
            Dim AppChildNode As Object
            AppChildNode = GetNode(MyChildNode, App)
            AppChildNode.InnerText = AppStr

            mXmlDoc.Save(XmlFile)
            Return True
        Catch ex As Exception
            mXmlDoc = Before
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Finds the first child matching NodeName or appends a new one, so NodeName must be a valid
    ''' element name.
    ''' </summary>
    Private Function GetNode(ByVal CNode As Object, ByVal NodeName As String) As Object
        Dim MyChildNode As Xml.XmlNode = CNode.SelectSingleNode(NodeName) '找书
        If MyChildNode Is Nothing Then
            Dim MyNode As Xml.XmlElement = mXmlDoc.CreateElement(NodeName)
            CNode.AppendChild(MyNode)
            Return MyNode
        Else
            Return MyChildNode
        End If
    End Function
    Public Function GetNodeXml(ByVal ChildNode As String, ByVal App As String) As String
        Try
            Dim XmlRoot As Xml.XmlNode = mXmlDoc.SelectSingleNode("Root")
            Dim MyChildNode As Xml.XmlNode = XmlRoot.SelectSingleNode(ChildNode) '找书
            Dim AppChildNode As Xml.XmlNode = MyChildNode.SelectSingleNode(App)
            Return AppChildNode.InnerText
        Catch ex As Exception
            ' Callers see "Errr" for any failure, including a missing file, book or entry.
            Return "Errr"
        End Try
    End Function
    Public Function DelNodeXml(ByVal ChildNode As String) As Boolean
        Try
            Dim XmlRoot As Xml.XmlNode = mXmlDoc.SelectSingleNode("Root")
            Dim MyChildNode As Xml.XmlNode = XmlRoot.SelectSingleNode(ChildNode) '找书
            ' A missing book passes Nothing here, which throws and returns False.
            XmlRoot.RemoveChild(MyChildNode)
            mXmlDoc.Save(XmlFile)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function DelAppXml(ByVal ChildNode As String, ByVal App As String) As Boolean
        Try
            Dim XmlRoot As Xml.XmlNode = mXmlDoc.SelectSingleNode("Root")
            Dim MyChildNode As Xml.XmlNode = XmlRoot.SelectSingleNode(ChildNode) '找书
            Dim AppChildNode As Xml.XmlNode = MyChildNode.SelectSingleNode(App)
            MyChildNode.RemoveChild(AppChildNode)
            mXmlDoc.Save(XmlFile)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
