' Keeps application settings in an XML document whose root holds Section elements named by a Name
' attribute, each holding Key elements with Name and Value attributes. The constructor builds a
' file name from the entry assembly and loads the document. Getters read from the in-memory
' document and fall back to a caller default when the section or key is missing. Setters create or
' update nodes and mark the document dirty, and SaveSettingsFile writes it only when dirty.
' IsoSettings overrides the overridable load, save and file-name steps so the same document lives
' in the user's isolated storage for the assembly instead of beside the executable.
Imports System.IO
Imports System.IO.IsolatedStorage
Imports System.Reflection
Imports System.Xml

Public Class XMLSettings
#Region "Local Declares"
  Public CodeVersion As String = "v1.01.00"
  Protected m_sXMLFileName As String
  Protected mXmlDocument As XmlDocument
  ''' <summary>
  ''' Set by every delete or save of a setting and cleared only after a successful file write, so
  ''' SaveSettingsFile skips writing when nothing changed.
  ''' </summary>
  Protected mIsDirty As Boolean = False
  ''' <summary>
  ''' Sentinel returned by _GetSetting for a missing document, section or key, so callers can tell
  ''' missing apart from an empty stored value.
  ''' </summary>
  Private Const NOTFOUND As String = "<<nothing>>"
#End Region  'Local Declares
#Region " Standard Class Methods "

  ''' <summary>
  ''' The overridable _MakeXMLFilespec and _LoadXMLFile are reached from here, so a subclass's
  ''' overrides run during this base constructor, before the subclass's own constructor body.
  ''' </summary>
  Public Sub New()
    MyBase.New()
    Me._LoadSettingsDefault()

  End Sub

#End Region  'Standard Class Methods

#Region " Properties "


  Public Property XMLFileName() As String
    Get
      Return Me.m_sXMLFileName
    End Get
    Set(ByVal Value As String)
      Me.m_sXMLFileName = Value.Trim

    End Set
  End Property

#End Region  'Properties

#Region " Manage Settings "

  Public Sub DeleteKey(ByVal SectionName As String, ByVal KeyName As String)

    Dim dNode As XmlNode
    Dim eNode As XmlNode

    ' Only the first section with this name is used.
    dNode = mXmlDocument.SelectSingleNode("//Section[@Name='" & SectionName & "']")

    If dNode Is Nothing Then Return

    ' An empty KeyName removes the whole section; RemoveChild on the root needs the section to be
    ' a direct child of the root, which is where _SaveSetting puts it.
    If KeyName.Length = 0 Then
      ' Deleting the Complete Section
      With mXmlDocument.DocumentElement
        .RemoveChild(dNode)
      End With
    Else
      eNode = dNode.SelectSingleNode("descendant::Key[@Name='" & KeyName & "']")
      If eNode Is Nothing Then Return
      dNode.RemoveChild(eNode)
    End If

    mIsDirty = True

    dNode = Nothing
    eNode = Nothing

  End Sub

  Public Function GetSectionNames() As String()

    Dim i As Integer
    Dim dNode As XmlNode
    Dim dNodeList As XmlNodeList
    Dim SectionList() As String

    Try

      dNodeList = mXmlDocument.SelectNodes("//Section")

      If Not dNodeList Is Nothing Then
        ' Count minus one gives the upper bound, e.g. 3 sections give indices 0 to 2; with no
        ' sections the bound is -1, giving an empty array.
        ReDim SectionList(dNodeList.Count - 1)
        For Each dNode In dNodeList

          SectionList(i) = dNode.Attributes("Name").Value
          i += 1
        Next
      End If

      dNode = Nothing
      dNodeList = Nothing

    Catch ex As Exception
      Debug.WriteLine("GetSectionNames Error: " & ex.ToString)
    End Try

    ' On an exception this is Nothing or a partly filled array.
    Return SectionList

  End Function

  Public Function GetSettingAll(ByVal SectionName As String) As String(,)

    Dim iIndex As Integer
    Dim SettingList(,) As String
    Dim dNode As XmlNode
    Dim eNode As XmlNode
    Dim eNodeList As XmlNodeList

    Try

      ' If the section is missing, SettingList is never dimensioned and Nothing is returned.
      eNode = mXmlDocument.SelectSingleNode("//Section[@Name='" & SectionName & "']")
      If Not eNode Is Nothing Then

        eNodeList = eNode.SelectNodes("descendant::Key")
        If Not eNodeList Is Nothing Then
          ' Column 0 holds each key's Name and column 1 its Value, e.g. two keys give a 2 by 2
          ' array.
          ReDim SettingList(eNodeList.Count - 1, 1)
          For Each dNode In eNodeList
            SettingList(iIndex, 0) = dNode.Attributes("Name").Value
            SettingList(iIndex, 1) = dNode.Attributes("Value").Value
            iIndex += 1
          Next
        End If
      End If

      eNodeList = Nothing
      eNode = Nothing

    Catch ex As Exception
      Debug.WriteLine("GetSettingAll Error: " & ex.ToString)
    End Try

    Return SettingList

  End Function

  Public Function GetSettingBool(ByVal SectionName As String, ByVal KeyName As String, ByVal DefaultValue As Boolean) As Boolean

    Dim sTemp As String = _GetSetting(SectionName, KeyName)

    If sTemp = NOTFOUND Then Return DefaultValue

    Try
      Return CBool(sTemp)
    Catch
      ' A value that cannot convert yields False rather than DefaultValue; only a missing key
      ' yields DefaultValue.
      Return False
    End Try


  End Function

  Public Function GetSettingInt(ByVal SectionName As String, ByVal KeyName As String, ByVal DefaultValue As Integer) As Integer

    Dim sTemp As String = _GetSetting(SectionName, KeyName)

    If sTemp = NOTFOUND Then Return DefaultValue

    Try
      Return CInt(sTemp)
    Catch
      ' A value such as "abc" yields 0, not DefaultValue.
      Return 0
    End Try

  End Function

  Public Function GetSettingStr(ByVal SectionName As String, ByVal KeyName As String, ByVal DefaultValue As String) As String

    Dim sTemp As String = _GetSetting(SectionName, KeyName)

    If sTemp = NOTFOUND Then sTemp = DefaultValue
    Return sTemp

  End Function

  Public Sub LoadSettingsFile()
    ' Recomputes XMLFileName, so a name set through the property is replaced before reloading.
    Me._LoadSettingsDefault()
  End Sub

  Public Sub SaveSettingsFile()
    If mIsDirty Then Me._SaveXMLFile()
  End Sub

  Public Sub SaveSettingBool(ByVal SectionName As String, ByVal KeyName As String, ByVal Setting As Boolean)

    ' CStr gives "True" or "False", which CBool reads back in GetSettingBool.
    Dim sTemp As String = CStr(Setting)
    Me._SaveSetting(SectionName, KeyName, sTemp)

  End Sub

  Public Sub SaveSettingBool(ByVal SectionName As String, ByVal KeyName As String, ByVal Setting As String)

    Try
      ' The conversion only validates the text; the original string is stored, and text that is
      ' not a Boolean is silently not saved.
      Dim booTemp As Boolean = CBool(Setting)
      Me._SaveSetting(SectionName, KeyName, Setting)
    Catch ex As Exception
    End Try

  End Sub

  Public Sub SaveSettingInt(ByVal SectionName As String, ByVal KeyName As String, ByVal Setting As Integer)

    Dim sTemp As String = CStr(Setting)
    Me._SaveSetting(SectionName, KeyName, sTemp)

  End Sub

  Public Sub SaveSettingStr(ByVal SectionName As String, ByVal KeyName As String, ByVal Setting As String)
    Me._SaveSetting(SectionName, KeyName, Setting)

  End Sub
#End Region  'Manage Settings

#Region " Protected Overridables "

  Protected Function _GetAssemblyName(ByRef AssemblyLocation As String) As String

    ' Location gives the folder of the entry assembly, returned through the ByRef argument.
    Dim entryAssembly As Assembly = Assembly.GetEntryAssembly
    AssemblyLocation = Path.GetDirectoryName(entryAssembly.Location)

    Dim sAssyName As String = entryAssembly.FullName
    ' FullName is comma separated with the simple name first, so element 0 is that name.
    Dim sSplit As String() = sAssyName.Split(","c)
    Return sSplit(0)

  End Function

  Protected Overridable Sub _LoadXMLFile()

    Dim xmlTextReader As XmlTextReader
    Try

      xmlTextReader = New XmlTextReader(XMLFileName)
      ' With no resolver, external resources referenced by the file are not fetched.
      xmlTextReader.XmlResolver = Nothing
      mXmlDocument = New XmlDocument
      mXmlDocument.Load(xmlTextReader)
      xmlTextReader.Close()


      xmlTextReader = Nothing

    Catch ex As Exception
      ' When loading fails, mXmlDocument may be Nothing or an empty document without a root;
      ' _SaveSetting checks for both.
      Debug.WriteLine("_LoadXMLFile Error: " & ex.ToString)

    Finally
      ' After a successful load the reader was already closed and set to Nothing, so this only
      ' closes it after a failure.
      If Not xmlTextReader Is Nothing Then xmlTextReader.Close()
    End Try

  End Sub

  Protected Overridable Function _MakeXMLFilespec() As String

    Dim sLoc As String
    Dim sName As String = Me._GetAssemblyName(sLoc)
    ' A folder C:\App and name MyApp give C:\App\MyApp.exe.xml.
    Dim sXMLFilespec As String = sLoc & "\" & sName & ".exe.xml"
    Return sXMLFilespec

  End Function

  Protected Overridable Sub _SaveXMLFile()
    Try
      mXmlDocument.Save(Me.XMLFileName)
      mIsDirty = False
    Catch ex As Exception
      Debug.WriteLine("_SaveXMLFile - Error Saving File: " & ex.ToString)
      ' Rethrown so callers see the failure; mIsDirty stays True so a later save tries again.
      Throw
    End Try
  End Sub

#End Region  'Protected Overridables

#Region " Private Methods "

  Private Function _GetSetting(ByVal SectionName As String, ByVal KeyName As String) As String

    If mXmlDocument Is Nothing Then Return NOTFOUND

    Dim eSection As XmlNode = mXmlDocument.SelectSingleNode("//Section[@Name='" & SectionName & "']")
    If eSection Is Nothing Then Return NOTFOUND

    Dim eKey As XmlNode = eSection.SelectSingleNode("descendant::Key[@Name='" & KeyName & "']")
    If eKey Is Nothing Then Return NOTFOUND

    ' Returns the stored text unchanged; type conversion is left to the public getters.
    Return eKey.Attributes("Value").Value

  End Function

  Private Sub _LoadSettingsDefault()

    Me.XMLFileName = Me._MakeXMLFilespec
    ' Load the Settings File
    Me._LoadXMLFile()

  End Sub

  Private Sub _SaveSetting(ByVal SectionName As String, ByVal KeyName As String, ByVal Setting As String)

    Dim bCreate As Boolean = False

    ' Check to see if mXmlDocument is Nothing or if the Document was never Loaded
    If mXmlDocument Is Nothing Then
      bCreate = True
      ' Both a missing document and one with no root element lead to building a fresh
      ' ApplicationSettings root below.
      mXmlDocument = New XmlDocument
    ElseIf mXmlDocument.DocumentElement Is Nothing Then
      bCreate = True
    End If

    Dim attrItem As XmlAttribute
    Dim dNode As XmlNode
    Dim eNode As XmlNode

    ' If Creating Then Create the Node Structure
    If bCreate Then
      Try
        mXmlDocument.LoadXml("<ApplicationSettings>" & vbCrLf & "</ApplicationSettings>" & vbCrLf)
      Catch ex As Exception
        Debug.WriteLine("_SaveSetting - Error creating Document: " & ex.ToString)
      End Try
    End If

    ' Check For SectionName
    dNode = mXmlDocument.SelectSingleNode("//Section[@Name='" & SectionName & "']")

    ' Add SectionName
    If dNode Is Nothing Then
      Try
        ' Create the SectionName Node
        dNode = mXmlDocument.CreateNode(XmlNodeType.Element, "Section", "")
        attrItem = mXmlDocument.CreateAttribute("Name")
        attrItem.Value = SectionName
        dNode.Attributes.SetNamedItem(attrItem)
        ' Add to ApplicationSettings
        With mXmlDocument.DocumentElement
          .AppendChild(dNode)
        End With
      Catch ex As Exception
        Debug.WriteLine("_SaveSetting - Error creating Section: " & ex.ToString)
      End Try
    End If

    ' Check For KeyName
    eNode = dNode.SelectSingleNode("descendant::Key[@Name='" & KeyName & "']")

    ' Add KeyName
    If eNode Is Nothing Then
      Try
        ' Create the Key Node
        eNode = mXmlDocument.CreateNode(XmlNodeType.Element, "Key", "")
        attrItem = mXmlDocument.CreateAttribute("Name")
        attrItem.Value = KeyName
        eNode.Attributes.SetNamedItem(attrItem)
        attrItem = mXmlDocument.CreateAttribute("Value")
        attrItem.Value = Setting
        eNode.Attributes.SetNamedItem(attrItem)
        dNode.AppendChild(eNode)
      Catch ex As Exception
        Debug.WriteLine("_SaveSetting - Error creating Key: " & ex.ToString)
      End Try
    Else
      ' An existing key is updated in place, keeping its position among the section's keys.
      eNode.Attributes("Value").Value = Setting
    End If

    ' Marked dirty even when the new value equals the old one.
    mIsDirty = True

    eNode = Nothing
    dNode = Nothing


  End Sub

#End Region  'Private Methods

End Class  'XMLSettings

Public Class IsoSettings
  Inherits XMLSettings

#Region " Local Declares "

  ''' <summary>
  ''' Shared by load and save; it is opened on demand and reset to Nothing after each use.
  ''' </summary>
  Private m_settingsStream As Stream

#End Region  'Local Declares

  Public Sub New()
    MyBase.New()
  End Sub

#Region " Protected Overrides "

  Protected Overrides Sub _LoadXMLFile()

    Try

      If m_settingsStream Is Nothing Then
        m_settingsStream = _OpenIsoFileStream(Me.XMLFileName)
      End If

      mXmlDocument = New XmlDocument
      mXmlDocument.XmlResolver = Nothing
      ' On a first run no file exists, the open returns Nothing, and this load fails into the
      ' Catch, leaving an empty document for _SaveSetting to build on.
      mXmlDocument.Load(m_settingsStream)
      ' The stream is closed and cleared after each load, here or in Finally when the load fails,
      ' so the next save opens a fresh stream with FileMode.Create.
      m_settingsStream.Close()
      m_settingsStream = Nothing

    Catch ex As Exception
      Debug.WriteLine("_OpenXMLFile Error: " & ex.ToString)

    Finally
      If Not m_settingsStream Is Nothing Then m_settingsStream.Close()
      m_settingsStream = Nothing
    End Try


  End Sub

  Protected Overrides Function _MakeXMLFilespec() As String

    Dim sLoc As String
    ' Only a bare file name is returned because isolated storage paths are relative to the store;
    ' the folder from _GetAssemblyName is discarded.
    Dim sName As String = Me._GetAssemblyName(sLoc) & ".exe.xml"
    Return sName

  End Function

  Protected Overrides Sub _SaveXMLFile()

    Try

      ' With no document nothing is written and mIsDirty keeps its value.
      If Not mXmlDocument Is Nothing Then
        If m_settingsStream Is Nothing Then
          m_settingsStream = _CreateIsoFileStream(Me.XMLFileName)
        End If
        mXmlDocument.Save(m_settingsStream)
        m_settingsStream.Close()
        m_settingsStream = Nothing
        mIsDirty = False
      End If

    Catch ex As Exception
      Debug.WriteLine("_SaveXMLFile - Error Saving File: " & ex.ToString)
      Throw
    Finally
      If Not m_settingsStream Is Nothing Then m_settingsStream.Close()
      m_settingsStream = Nothing
    End Try

  End Sub

#End Region  'Protected Overrides

#Region " Private Methods "

  Private Function _CreateIsoFileStream(ByVal FileName As String) As IsolatedStorageFileStream

    Dim isoStream As IsolatedStorageFileStream

    Try
      Dim userStore As IsolatedStorageFile
      userStore = IsolatedStorageFile.GetUserStoreForAssembly()
      ' FileMode.Create truncates an existing file, so a shorter document leaves no stale trailing
      ' content.
      isoStream = New IsolatedStorageFileStream(FileName, FileMode.Create, userStore)

    Catch ex As Exception
      Debug.WriteLine("_CreateIsoFileStream - Error creating IsolatedStorageFileStream: " & ex.ToString)
    End Try

    ' Returns Nothing if the store or file cannot be opened; the save that uses it then fails and
    ' is rethrown.
    Return isoStream

  End Function

  Private Function _OpenIsoFileStream(ByVal FileName As String) As IsolatedStorageFileStream

    Dim isoStream As IsolatedStorageFileStream

    Try
      Dim userStore As IsolatedStorageFile
      userStore = IsolatedStorageFile.GetUserStoreForAssembly()
      ' FileMode.Open fails when the file does not exist yet; the error is logged and Nothing is
      ' returned.
      isoStream = New IsolatedStorageFileStream(FileName, FileMode.Open, userStore)

    Catch ex As Exception
      Debug.WriteLine("_OpenIsoFileStream - Error creating IsolatedStorageFileStream: " & ex.ToString)
    End Try

    Return isoStream

  End Function

#End Region  'Private Methods

End Class  'IsoSettings
