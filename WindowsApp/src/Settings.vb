Imports System.Xml

''' <summary>
''' Holds flat key-value settings read from the direct children of an XML root element.
''' </summary>
Public Class Settings
    Private m_sFilename As String
    Private m_oItems As Hashtable

    'Instantiate and loads the xml DOM with the default settings
    Public Sub New()
        ' For an application running as Tool.exe this gives Tool.exe.xml in the application
        ' folder.
        filename = System.AppDomain.CurrentDomain.BaseDirectory + _
           System.AppDomain.CurrentDomain.FriendlyName + ".xml"
    End Sub
    'Instantiate and loads the xml DOM with a specified xml file
    Public Sub New(ByVal filename As String)
        Me.filename = filename
    End Sub
    Public Property filename() As String
        Get
            Return m_sFilename
        End Get
        Set(ByVal Value As String)
            m_sFilename = Value
            ' Setting the filename reloads at once and replaces Items, discarding unsaved entries.
            LoadDOM()
        End Set
    End Property
    '*****************************************************
    'Use this when using it as a DOM implementation of the 
    'settings file
    '*****************************************************
    Public Property Items() As Hashtable
        Get
            Return m_oItems
        End Get
        Set(ByVal Value As Hashtable)
            m_oItems = Value
        End Set
    End Property
    '******************************************************
    'Loads the XML file into a HashTable.  Use this class
    'as you would a normal hashtable.
    '*******************************************************
    Public Sub LoadDOM()
        Dim xNext As XmlNode

        m_oItems = New Hashtable
        Dim xDoc As New XmlDocument
        ' With no resolver, loading never fetches external DTDs or entities.
        xDoc.XmlResolver = Nothing

        ' Any load error ends reading quietly, keeping the entries read before it.
        Try
            xDoc.Load(filename)
            xNext = xDoc.DocumentElement.FirstChild
            Do Until IsNothing(xNext)
                ' A repeated element name throws here, so later elements are not loaded. Comments
                ' are passed over.
                If TypeOf xNext Is XmlElement Then m_oItems.Add(xNext.Name, xNext.InnerText)
                xNext = xNext.NextSibling
            Loop
        Catch ex As Exception
        Finally
            xDoc = Nothing
        End Try
    End Sub
    '******************************************************
    'Uses the hashtable to create a new XML file.
    '*******************************************************
    Public Sub SaveDOM(ByVal filename As String, ByVal XML_Title As String, ByVal Istemplate As Boolean, ByVal Templatedir As String)
        Dim itemDict As DictionaryEntry
        Dim xDoc As New XmlDocument
        Dim xElem As XmlElement

        Dim xRoot As XmlElement = xDoc.CreateElement(XML_Title)
        xDoc.AppendChild(xRoot)

        For Each itemDict In m_oItems
            '   Create xml elements and store in the xml file
            xElem = xDoc.CreateElement(CStr(itemDict.Key))
            xElem.InnerText = CStr(itemDict.Value)
            xRoot.AppendChild(xElem)
        Next

        '   Save the file depending on where the user specified the file should be.
        If filename <> Nothing Then
            If Istemplate = True Then
                ' For templates the filename only gates the save; Templatedir names the file under
                ' DataPath.
                xDoc.Save(DataPath & "\Templates\User Templates\" & Templatedir)
                xDoc = Nothing
            Else
                xDoc.Save(filename)
                xDoc = Nothing
            End If
        End If
    End Sub
    Public Sub SaveLang(ByVal filename As String, ByVal xml_Title As String)
        Dim itemDict As DictionaryEntry
        Dim xDoc As New XmlDocument
        Dim xElem As XmlElement

        Dim xRoot As XmlElement = xDoc.CreateElement(xml_Title)
        xDoc.AppendChild(xRoot)

        For Each itemDict In m_oItems
            '   Create xml elements and store in the xml file
            xElem = xDoc.CreateElement(CStr(itemDict.Key))
            xElem.InnerText = CStr(itemDict.Value)
            xRoot.AppendChild(xElem)
        Next

        xDoc.Save(filename)
    End Sub
    '******************************************************
    'Saves the default tooltips for each page that has one
    '*******************************************************
    Public Sub SaveToolTips(ByVal filename As String, ByVal XML_Title As String)
        Dim ToolTipList As IEnumerator
        Dim xDoc As New XmlDocument

        'Grab individual Tooltips
        ToolTipList = HelpLabels.GetEnumerator
        ToolTipList.Reset()

        Dim xElem As XmlElement
        Dim xRoot As XmlElement = xDoc.CreateElement(XML_Title)
        xDoc.AppendChild(xRoot)

        While ToolTipList.MoveNext
            'Save Tooltips
            xElem = xDoc.CreateElement(ToolTipList.Current.key)
            xElem.InnerText = ToolTipList.Current.value
            xRoot.AppendChild(xElem)
        End While

        xDoc.Save(filename)
    End Sub
    '******************************************************
    'Stores the Color for each label in an xml and outputs
    'it to the file name specified by user.
    '*******************************************************
    Public Sub SaveColors(ByVal filename As String, ByVal XML_Title As String)
        Dim ColorsList As IEnumerator
        Dim xDoc As New XmlDocument

        ColorsList = ColorLabels.GetEnumerator
        ColorsList.Reset()

        Dim xElem As XmlElement
        Dim xRoot As XmlElement = xDoc.CreateElement(XML_Title)
        xDoc.AppendChild(xRoot)

        While ColorsList.MoveNext
            'Save Colors
            xElem = xDoc.CreateElement(ColorsList.Current.key)
            xElem.InnerText = ColorsList.Current.value
            xRoot.AppendChild(xElem)
        End While

        xDoc.Save(filename)
    End Sub
End Class
