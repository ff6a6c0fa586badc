' Manages a library of saved find and replace expressions kept in an XML file in the application
' directory and shown in a four-column list. Each library operation loads the file afresh into an
' XmlDocument; those that change it save it and then rebuild the list through LoadXMLList, so the
' file rather than the list holds the data. Items are looked up by name with GetElementById, which
' depends on the DTD that CreateNewXML writes declaring the item name attribute as an ID. Choosing
' an entry copies it into the edit fields and check boxes. Use or a double-click passes the fields
' on through RegExSel, RegExRep and RegExName and then closes the form.
Imports System.Xml
Friend Class RegExLibFrm
    Inherits System.Windows.Forms.Form

    Private Sub RegExLibFrm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Column order here must match the indexes LoadXMLList fills: the item text is the name,
        ' and sub-items 1 to 3 hold find, replace and flags.
        With RegExList.Columns
            .Clear()
            .Insert(0, "Name", 180)
            .Item(0).Tag = "String"
            .Insert(1, "Find/RegEx", 180)
            .Item(1).Tag = "String"
            .Insert(2, "Replace", 140)
            .Item(2).Tag = "String"
            .Insert(3, "Flags", 140)
            .Item(3).Tag = "String"
        End With

        LoadXMLList()

    End Sub

    'Load the XML file
    Private Sub LoadXMLList()
        Try
            ' Clearing first lets every caller rebuild the whole list after a change to the file.
            RegExList.Items.Clear()
            Dim XMLLib As String = IO.Path.Combine(My.Application.Info.DirectoryPath, RegLibFile)
            ' A missing library is created empty with its DTD, so the Load below and later ID
            ' lookups can succeed.
            If System.IO.File.Exists(XMLLib) = False Then
                CreateNewXML(XMLLib)
            End If

            Dim myDoc As New XmlDocument
            myDoc.Load(XMLLib)
            Dim myElement As XmlNode
            Dim myChildNode As XmlNode
            myElement = myDoc.DocumentElement
            ' The root's variable is reused as the loop variable; each direct child of the root is
            ' read, and those with no attributes are not listed.
            For Each myElement In myElement.ChildNodes
                If Not myElement Is Nothing Then
                    Dim xmlAttribs As XmlAttributeCollection = myElement.Attributes
                    Dim lvItem As New ListViewItem
                    ' Three empty sub-items are added up front so indexes 1 to 3 exist even when
                    ' an item lacks one of its child elements.
                    lvItem.SubItems.Add("")
                    lvItem.SubItems.Add("")
                    lvItem.SubItems.Add("")
                    If xmlAttribs.Count > 0 Then
                        ' The name is taken from the first attribute, whatever that attribute is
                        ' called.
                        lvItem.Text = xmlAttribs(0).Value
                        For Each myChildNode In myElement.ChildNodes
                            ' Like with a pattern holding no wildcard characters matches the whole
                            ' element name; children with any other name are ignored.
                            If myChildNode.Name Like "find" Then lvItem.SubItems(1).Text = myChildNode.InnerText
                            If myChildNode.Name Like "replace" Then lvItem.SubItems(2).Text = myChildNode.InnerText
                            If myChildNode.Name Like "flags" Then lvItem.SubItems(3).Text = myChildNode.InnerText
                        Next myChildNode
                        RegExList.Items.Add(lvItem)
                    End If
                End If
            Next myElement
            ' The list is re-sorted by the name column after every reload.
            ListViewColSorter.SortMyListView(RegExList, 0, True, True)

        Catch excpt As Exception
            MsgBox("Error loading Library: " & excpt.Message)
        End Try
    End Sub

    'Column sort
    Private Sub RegExList_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles RegExList.ColumnClick
        Try
            ListViewColSorter.SortMyListView(RegExList, e.Column, False, True)
        Catch e2 As Exception
            MsgBox("Error sorting list")
        End Try
    End Sub

    'Handle select row event
    Private Sub SelectRow(ByVal sender As Object, ByVal e As System.EventArgs) Handles RegExList.SelectedIndexChanged
        Try
            ' Only the first selected row is loaded into the edit fields; the button caption
            ' reflects whether more than one row is selected.
            If RegExList.Items.Count > 0 And RegExList.SelectedItems.Count > 0 Then
                Dim SelStr As String = RegExList.SelectedItems(0).Text
                If SelStr <> "" Then
                    GetXMLItem(SelStr)
                End If
                If RegExList.SelectedItems.Count > 1 Then
                    lvButtons_H1.Text = "Batch All Selected"
                Else
                    lvButtons_H1.Text = "Use"
                End If
            End If
        Catch ex As Exception
            MsgBox("Problem selecting row.")
        End Try
    End Sub

    'Handle delete button clicked event
    Private Sub DelBtn_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles DelBtn.Click
        DeleteSelected()
    End Sub
    'Handle delete keypress in file list
    Private Sub RegExList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RegExList.KeyDown
        If e.KeyCode = Keys.Delete Then DeleteSelected()
    End Sub
    'Delete the selected item from the library
    Private Sub DeleteSelected()
        Try
            ' Deletion only runs with exactly one row selected, so nothing is removed when several
            ' are selected.
            If RegExList.Items.Count > 0 And RegExList.SelectedItems.Count = 1 Then
                Dim SelStr As String = RegExList.SelectedItems(0).Text
                If MsgBox("Remove '" & SelStr & "' from library?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question, MsgBoxStyle)) = MsgBoxResult.Yes Then
                    Dim XMLLib As String = IO.Path.Combine(My.Application.Info.DirectoryPath, RegLibFile)
                    Dim myDoc As New XmlDocument
                    myDoc.Load(XMLLib)
                    Dim myElement As XmlNode
                    myElement = myDoc.DocumentElement
                    ' The name is found through the ID declared in the DTD; with no match, nothing
                    ' is removed, saved or reloaded.
                    Dim xmlDelRow As XmlNode = myDoc.GetElementById(SelStr)
                    If Not xmlDelRow Is Nothing Then
                        ' RemoveChild is called on the root, so the item is expected to be a
                        ' direct child of it.
                        myElement.RemoveChild(xmlDelRow)
                        myDoc.Save(XMLLib)
                        LoadXMLList()
                    End If
                End If
            End If
        Catch excpt As Exception
            MsgBox("Error deleting item from library: " & excpt.Message)
        End Try
    End Sub

    'Handle click event for use button
    Private Sub UseButton(ByVal Sender As Object, ByVal e As System.EventArgs) Handles lvButtons_H1.Click
        ' The edit fields, not the list selection, are passed on, so edits made after selecting a
        ' row are included.
        RegExSel = REtxt.Text
        RegExRep = RepTxt.Text
        RegExName = REName_Renamed.Text
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub SaveButton(ByVal Sender As Object, ByVal e As System.EventArgs) Handles lvButtons_H2.Click

        Try
            If REtxt.Text = "" Then
                MsgBox("Please enter a Regular Expression to save")
                Return
            End If
            If Trim(REName_Renamed.Text) = "" Then
                MsgBox("Please enter a name for the Regular Expression")
                Return
            End If

            'Check for item already existing
            For i = 0 To RegExList.Items.Count - 1
                ' Names are compared without regard to case, but the ID lookup in SaveToXML is
                ' case-sensitive. Copying the stored spelling back into the name field lets that
                ' lookup find the existing item and update it. For example, typing "email" when
                ' "Email" is stored saves under "Email" instead of adding a second entry.
                If REName_Renamed.Text.ToLower = RegExList.Items(i).Text.ToLower Then
                    If MsgBox("This already exists. Update '" & REName_Renamed.Text & "' ?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question, MsgBoxStyle)) = MsgBoxResult.Yes Then
                        REName_Renamed.Text = RegExList.Items(i).Text
                        Exit For
                    Else
                        ' Declining the update abandons the save.
                        Return
                    End If
                End If
            Next
            ' SaveToXML shows its own message and rethrows, so on failure the reload, the flag and
            ' the success message are skipped, and the catch below shows a second message.
            SaveToXML()
            LoadXMLList()
            ' RELibUpdated records that the library file was changed while this form was open.
            RELibUpdated = True
            MsgBox(REName_Renamed.Text & " saved.", MsgBoxStyle.Information)
        Catch excpt As Exception
            MsgBox("Error saving: " & excpt.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
    End Sub

    Private Sub RegExList_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RegExList.DoubleClick
        ' A double-click loads the row fresh from the file and then leaves exactly as the Use
        ' button does.
        If RegExList.Items.Count > 0 And RegExList.SelectedItems.Count = 1 Then
            Dim SelStr As String = RegExList.SelectedItems(0).Text
            If SelStr <> "" Then
                GetXMLItem(SelStr)
                RegExSel = REtxt.Text
                RegExRep = RepTxt.Text
                RegExName = REName_Renamed.Text
                Me.Hide()
                Me.Close()
            End If
        End If
    End Sub

    'Calculate options string
    Private Function GetOptString() As String
        ' Builds the space-separated flags text that is stored in the file and parsed back by
        ' GetXMLItem. WholeWord is recorded only in plain-text mode, and MultiLine and DotMatchNL
        ' only in regex mode, matching the boxes RegExModeChk_CheckedChanged enables. For example,
        ' regex mode with case sensitivity and multi-line checked gives "CaseSens MultiLine", and
        ' plain mode with whole words gives "Non-RegEx WholeWord".
        Dim optstr As String = ""
        If Not RegExModeChk.Checked Then
            optstr &= "Non-RegEx "
            If WholeWordsChk.Checked Then
                optstr &= "WholeWord "
            End If
        End If
        If RE_CS_Chk.Checked Then
            optstr &= "CaseSens "
        End If
        If RegExModeChk.Checked Then
            If RE_Multi_Chk.Checked Then
                optstr &= "MultiLine "
            End If
            If RE_SL_Chk.Checked Then
                optstr &= "DotMatchNL "
            End If
        End If
        ' Trim drops the trailing space each token leaves; in regex mode with nothing checked the
        ' result is empty.
        Return Trim(optstr)
    End Function
    'Save to the XML file
    Private Sub SaveToXML()
        Try
            Dim XMLLib As String = IO.Path.Combine(My.Application.Info.DirectoryPath, RegLibFile)
            Dim myDoc As New XmlDocument
            myDoc.Load(XMLLib)
            Dim myElement As XmlNode
            ' An existing entry is found only by an exact, case-sensitive match of the name
            ' against the ID attribute.
            myElement = myDoc.GetElementById(REName_Renamed.Text)
            Dim optStr As String = GetOptString()
            'If the item doesn't exist, create it
            If myElement Is Nothing Then
                Dim myItem As XmlNode
                Dim myChild1, myChild2, myChild3 As XmlNode
                Dim xAttr As XmlAttribute
                myElement = myDoc.DocumentElement
                ' Children are appended in find, replace, flags order, matching the content model
                ' the DTD declares for item.
                myItem = myDoc.CreateNode(XmlNodeType.Element, "item", vbNullString)
                xAttr = myDoc.CreateAttribute("name")
                xAttr.Value = REName_Renamed.Text
                myItem.Attributes.Append(xAttr)
                myChild1 = myDoc.CreateElement("find")
                myChild1.InnerText = REtxt.Text
                myChild2 = myDoc.CreateElement("replace")
                myChild2.InnerText = RepTxt.Text
                myChild3 = myDoc.CreateElement("flags")
                myChild3.InnerText = optStr
                myItem.AppendChild(myChild1)
                myItem.AppendChild(myChild2)
                myItem.AppendChild(myChild3)
                myElement.AppendChild(myItem)
            Else
                'If the items exists, update it
                Dim myChildNode As XmlNode
                ' An existing entry keeps its name and position; only the text of its find,
                ' replace and flags children is replaced.
                For Each myChildNode In myElement.ChildNodes
                    If myChildNode.Name Like "find" Then myChildNode.InnerText = REtxt.Text
                    If myChildNode.Name Like "replace" Then myChildNode.InnerText = RepTxt.Text
                    If myChildNode.Name Like "flags" Then myChildNode.InnerText = optStr
                Next
            End If
            myDoc.Save(XMLLib)

        Catch excpt As Exception
            MsgBox("Error writing item to Library: " & excpt.Message)
            ' Rethrowing lets SaveButton stop before it reports success.
            Throw
        End Try

    End Sub

    'Create the initial XML file
    Private Sub CreateNewXML(ByVal fn As String)
        'Create the xml writer
        Dim writer As New Xml.XmlTextWriter(fn, System.Text.Encoding.Unicode)
        ' Encoding.Unicode writes the file as UTF-16.
        writer.WriteStartDocument()
        ' The internal DTD declares name as an ID attribute, and that declaration is what lets
        ' GetElementById find items by name later.
        writer.WriteDocType("textcrawler", Nothing, Nothing, _
                       "<!ELEMENT item (find,replace,flags)>" + _
                       "<!ATTLIST item name ID #REQUIRED>")
        writer.WriteStartElement("textcrawler", Nothing)
        ' WriteEndDocument closes the still-open root element, leaving a library with no items.
        writer.WriteEndDocument()
        writer.Close()
    End Sub

    'Load item from XML library
    Private Sub GetXMLItem(ByVal FindName As String)
        Try
            Dim XMLLib As String = IO.Path.Combine(My.Application.Info.DirectoryPath, RegLibFile)
            Dim myDoc As New XmlDocument
            myDoc.Load(XMLLib)
            Dim myElement As XmlNode
            ' This returns Nothing when no ID matches, which includes a file without the DTD
            ' declaration.
            myElement = myDoc.GetElementById(FindName)
            If Not myElement Is Nothing Then
                REName_Renamed.Text = FindName
                Dim myChildNode As XmlNode
                For Each myChildNode In myElement.ChildNodes
                    If myChildNode.Name Like "find" Then REtxt.Text = myChildNode.InnerText
                    If myChildNode.Name Like "replace" Then RepTxt.Text = myChildNode.InnerText
                    ' Each box is set on both branches so values from the previously shown item do
                    ' not carry over. Setting RegExModeChk raises its CheckedChanged handler,
                    ' which enables the boxes that fit the mode.
                    If myChildNode.Name Like "flags" Then
                        If myChildNode.InnerText.Contains("CaseSens") Then
                            RE_CS_Chk.Checked = True
                        Else
                            RE_CS_Chk.Checked = False
                        End If
                        If myChildNode.InnerText.Contains("DotMatchNL") Then
                            RE_SL_Chk.Checked = True
                        Else
                            RE_SL_Chk.Checked = False
                        End If
                        If myChildNode.InnerText.Contains("MultiLine") Then
                            RE_Multi_Chk.Checked = True
                        Else
                            RE_Multi_Chk.Checked = False
                        End If
                        ' Regex mode is the default: any flags text without "Non-RegEx", including
                        ' the empty flags written by an import, turns it on.
                        If myChildNode.InnerText.Contains("Non-RegEx") Then
                            RegExModeChk.Checked = False
                        Else
                            RegExModeChk.Checked = True
                        End If
                        If myChildNode.InnerText.Contains("WholeWord") Then
                            WholeWordsChk.Checked = True
                        Else
                            WholeWordsChk.Checked = False
                        End If
                    End If
                Next myChildNode
            Else
                MsgBox("Entry not found in file.")
            End If

        Catch excpt As Exception
            MsgBox("Error fetching item from Library: " & excpt.Message)
        End Try
    End Sub

    Private Sub CloseButton(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CloseBtn.Click
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            MsgBox("This will import a Comma or Tab separated file of the following format per line: Name, Find, Replace." & vbCrLf & _
                   "It can also import TextCrawler 1.x library txt files.", MsgBoxStyle.Information)
            With OpenFileDialog1
                .FileName = ""
                .Filter = "Text Files (*.txt)|*.txt|CSV Files (*.csv)|*.csv|All Files (*.*)|*.*"
                .Title = "Select file to Import"
                .Multiselect = False
                .CheckFileExists = True
            End With
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If OpenFileDialog1.FileName <> Nothing Then
                    ImportRegExList(OpenFileDialog1.FileName)
                End If
            End If
        Catch excpt As Exception
            MsgBox("Error Getting Filename: " & excpt.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    'Import Regular Expressions file
    Private Sub ImportRegExList(ByVal fn As String)
        Try
            Dim XMLLib As String = IO.Path.Combine(My.Application.Info.DirectoryPath, RegLibFile)
            Dim myDoc As New XmlDocument
            myDoc.Load(XMLLib)
            Dim myElement As XmlNode
            myElement = myDoc.DocumentElement
            Dim FileEnc As System.Text.Encoding = ReadWriteFiles.GetFileEncoding(fn, "")
            ' FileShare.ReadWrite lets the file be read while another program has it open for
            ' writing.
            Dim F As System.IO.StreamReader = New System.IO.StreamReader(New System.IO.FileStream(fn, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite), FileEnc)
            Dim FileReadStr As String
            Dim TStr() As String
            ' Comma is the starting delimiter.
            Dim Dlm As String = ","
            Dim cnt As Integer = 0
            Try
                FileReadStr = F.ReadLine
                Do While Not FileReadStr Is Nothing
                    ' Once any line contains a tab, the delimiter stays tab for every later line.
                    ' For example, "Digits,\d+,#" read first gives name Digits, find \d+ and
                    ' replace #.
                    If FileReadStr.Contains(vbTab) Then Dlm = vbTab
                    TStr = Split(FileReadStr, Dlm)
                    ' Lines with fewer than two fields are skipped, fields past the third are
                    ' ignored, and a missing replace field becomes empty text.
                    If TStr.Length > 1 Then
                        Dim myItem As XmlNode
                        Dim myChild1, myChild2, myChild3 As XmlNode
                        Dim xAttr As XmlAttribute
                        myItem = myDoc.CreateNode(XmlNodeType.Element, "item", vbNullString)
                        xAttr = myDoc.CreateAttribute("name")
                        xAttr.Value = TStr(0)
                        myItem.Attributes.Append(xAttr)
                        myChild1 = myDoc.CreateElement("find")
                        myChild1.InnerText = TStr(1)
                        myChild2 = myDoc.CreateElement("replace")
                        If TStr.Length > 2 Then
                            myChild2.InnerText = TStr(2)
                        Else
                            myChild2.InnerText = ""
                        End If
                        myChild3 = myDoc.CreateElement("flags")
                        ' Imported items get empty flags, so loading one selects regex mode with
                        ' every option off.
                        myChild3.InnerText = ""
                        myItem.AppendChild(myChild1)
                        myItem.AppendChild(myChild2)
                        myItem.AppendChild(myChild3)
                        myElement.AppendChild(myItem)
                        cnt += 1
                    End If
                    FileReadStr = F.ReadLine
                Loop
                F.Close()
            Finally
                ' Dispose also runs when reading throws, so the file handle is released before the
                ' outer catch reports the error.
                If Not F Is Nothing Then F.Dispose()
            End Try
            ' The document is saved once, after all lines are read, so an error before this point
            ' leaves the library file unchanged.
            myDoc.Save(XMLLib)
            LoadXMLList()
            MsgBox(fn & " Imported." & vbCrLf & cnt & " added.")
        Catch excpt As Exception
            MsgBox("Error importing expressions: " & excpt.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Enables only the options GetOptString records for the current mode: whole words for plain
    ''' text, and multi-line and dot-matches-newline for regex.
    ''' </summary>
    Private Sub RegExModeChk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RegExModeChk.CheckedChanged
        If RegExModeChk.Checked = True Then
            WholeWordsChk.Enabled = False
            RE_Multi_Chk.Enabled = True
            RE_SL_Chk.Enabled = True
        Else
            WholeWordsChk.Enabled = True
            RE_Multi_Chk.Enabled = False
            RE_SL_Chk.Enabled = False
        End If
    End Sub

End Class
