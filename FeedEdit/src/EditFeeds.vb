Imports CreateRSS

Public Class EditFeeds

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Application.EnableVisualStyles()

    End Sub

    Private Sub EditFeeds_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the path 
        '       *DEFAULT TO THE INSTALL FOLDER, THE WORKING FOLDER *
        txtPath.Text = Environment.CurrentDirectory & "\menu.xml"
        'Load Feeds
        Openmenuxml()
        'Load Settings
        LoadSettings()
    End Sub
    Private Sub LoadSettings()
        'Purpose Load the setting into the textboxes
        Dim xmlDoc As New Xml.XmlDocument ' Create xml doc
        Dim node As Xml.XmlNode ' Create a node
        Dim settingsnode As Xml.XmlNode
        xmlDoc.Load(txtPath.Text) 'Read pat tb
        ' The file must contain RSS/Settings/Server, or a null node throws here.
        settingsnode = xmlDoc.SelectSingleNode("RSS/Settings")
        node = settingsnode.SelectSingleNode("Server") 'get server address
        txtServer.Text = node.InnerText 'Set the server textbox
        txtAbout.Text = "(c) 2005 Sample Software House" & System.Environment.NewLine & "Exclusively distributed worldwide by Northwind Distribution, Inc" & System.Environment.NewLine & "For Support please email support@vendor.example" & System.Environment.NewLine & "Version 1.00"

    End Sub
    Private Sub Openmenuxml()
        'Purpose: display the contents of the meun.xml
        Dim xmlDoc As New Xml.XmlDocument ' Create xml doc
        Dim xmlNodeList As Xml.XmlNodeList
        'Load the file, if none found, oofer to replace or load
        Try

            xmlDoc.Load(txtPath.Text)
        Catch ex As Exception
            If MessageBox.Show("You have no feeds selected at the moment, would you like to create a default list?", "Feed Editor", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' The default list from the install folder is copied to the path in txtPath,
                ' which the next line loads. CopyTo throws if a file already stands there.
                Dim myFile As New System.IO.FileInfo(System.Environment.CurrentDirectory & "\defmenu.xml")
                myFile.CopyTo(txtPath.Text)
                xmlDoc.Load(txtPath.Text)
            Else
                MessageBox.Show("You will be unable to use the system until you have a feed list", "Feed Edit", MessageBoxButtons.OK)
                End

            End If
        End Try
        Dim channelnode As Xml.XmlNode
        Dim itemtitle As Xml.XmlElement 'get title node ("RSS/channel/item/title")
        'Added Categorys v1.0.2042
        Dim category As Xml.XmlElement 'get category node ("RSS/channel/item/category")
        Dim itemdescription As Xml.XmlElement 'get descriptoin node ("RSS/channel/item/description")
        Dim itemlink As Xml.XmlElement 'get link node ("RSS/channel/item/link")
        Dim nodeitem As Xml.XmlNode
        channelnode = xmlDoc.SelectSingleNode("RSS/channel")
        xmlNodeList = channelnode.SelectNodes("item")
        ' cycle through items and add each to the listview
        For Each nodeitem In xmlNodeList
            Dim lv As New ListViewItem
            itemtitle = nodeitem.SelectSingleNode("title")
            itemlink = nodeitem.SelectSingleNode("link")
            itemdescription = nodeitem.SelectSingleNode("description")
            category = nodeitem.SelectSingleNode("category")
            lv.Text = itemtitle.InnerText ' Title
            ' SubItems(0) is the item text itself, so the subitems run Title, Description,
            ' Link, Category. EditFeed reads them by these indexes, so the order must match
            ' the designer columns.
            lv.SubItems(0).Text = itemtitle.InnerText
            lv.SubItems.Add(itemdescription.InnerText) ' description
            Dim begin As Long
            begin = itemlink.InnerText.IndexOf("feed=")
            Dim url As String
            url = itemlink.InnerText.Substring(begin + 5)
            lv.SubItems.Add(url) ' link
            ' An item without a category node yields Nothing here, and the InnerText call
            ' throws, so "No Category" is shown instead.
            Try
                lv.SubItems.Add(category.InnerText) ' Category
            Catch ex As Exception
                lv.SubItems.Add("No Category")
            End Try
            lstFeeds.Items.Add(lv)
        Next
        'Remove all nodes from memory
        xmlDoc = Nothing
    End Sub
    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        ' Launch the add/edit feed form in add mode
        Dim newfeed As New FeedEdit.EditFeed
        newfeed.NewFeed(txtServer.Text, txtPath.Text)
        ' clear the listview box, and then reload the feeds
        lstFeeds.Items.Clear()
        Openmenuxml()
    End Sub
    Private Sub lstFeeds_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstFeeds.SelectedIndexChanged
        cmdEdit.Enabled = True
        Try

            ' lblID keeps the last selected index as text. Clearing the list also raises this
            ' event with nothing selected, and the Catch leaves the old index in place. MoveUp
            ' and the Down button rely on that to find the new position after a reload.
            lblID.Text = lstFeeds.SelectedItems(0).Index 'Set the channel id
        Catch ex As Exception

        End Try
    End Sub
    Private Sub EditFeed()
        ' Related to cmdEdit button
        ' Purpose: To get the links edlement and load it for editing
        Dim selectedID As Long
        selectedID = lblID.Text ' get selected item
        'Does link exist, if not advise user, else get the data
        If lstFeeds.SelectedItems.Count < 1 Then
            MessageBox.Show("Please select a feed to edit", "Feed Edit", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Show the Edit form
        Dim editform As New EditFeed
        editform.EditInfo(lstFeeds.SelectedItems(0).Text, lstFeeds.SelectedItems(0).SubItems(2).Text, lstFeeds.SelectedItems(0).SubItems(1).Text, txtServer.Text, txtPath.Text, lstFeeds.SelectedItems(0).SubItems(3).Text)
        ' Delete the old version of the feed
        Dim objDelete As New CreateRSS.RSScreater
        ' The old version is deleted by title, after the edit form has returned.
        objDelete.DeleteFeed(lstFeeds.SelectedItems(0).Text, txtPath.Text)
        'refresh Listview
        lstFeeds.Items.Clear()
        Openmenuxml()
        ' Find the new id of the item
        Dim newID As Long
        ' This takes the edited feed to be the last item after the reload and moves it back up
        ' to its old place. For example, with index 2 in a list of 6, newID is 5, so Move is 3
        ' and it takes three MoveUp calls.
        newID = lstFeeds.Items.Count - 1
        Dim Move As Long
        Move = newID - selectedID
        ' Selecting raises SelectedIndexChanged, which sets lblID to the new index before each
        ' MoveUp call.
        lstFeeds.Items(CInt(newID)).Selected = True
        Dim i As Long
        For i = 1 To Move
            MoveUp()

        Next
    End Sub
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' Check it is selected, save the id
        EditFeed()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' Purpose to find and delete the selected item
        If lstFeeds.SelectedItems.Count < 1 Then
            MessageBox.Show("Please select a feed to delete", "Feed Edit", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show("Are you sure you want to delete " & lstFeeds.SelectedItems(0).Text, "Feed Editor", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            Dim objDelete As New CreateRSS.RSScreater
            objDelete.DeleteFeed(lstFeeds.SelectedItems(0).Text, txtPath.Text)
        End If
        'refresh Listview
        lstFeeds.Items.Clear()
        Openmenuxml()
    End Sub
    Private Sub TabPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage2.Click

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        savesettings()
    End Sub

    Private Sub savesettings()
        'Save the settings the XML file for processing
        Dim xmlDoc As New Xml.XmlDocument ' Create xml doc
        Dim node As Xml.XmlNode ' Create a node
        Dim settingsnode As Xml.XmlNode
        xmlDoc.Load(txtPath.Text) 'Read pat tb
        settingsnode = xmlDoc.SelectSingleNode("RSS/Settings")
        node = settingsnode.SelectSingleNode("Server") 'get server address
        node.InnerText = txtServer.Text ' set server address
        ' This rewrites the whole menu file, not only the server setting.
        xmlDoc.Save(txtPath.Text) 'save file
    End Sub
    Private Sub lnkBlog_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        System.Diagnostics.Process.Start("http://author.example/blog")
    End Sub

    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' invoked by the move up button
        MoveUp()
    End Sub
    Private Sub MoveUp()
        If lstFeeds.SelectedItems.Count < 1 Then
            MessageBox.Show("Please select a feed to move", "Feed Edit", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The first feed cannot move further up.
        If lstFeeds.SelectedItems(0).Index = 0 Then Exit Sub

        Dim objrss As New CreateRSS.RSScreater
        objrss.MoveFeedup(lstFeeds.SelectedItems(0).Text, txtPath.Text)

        lstFeeds.Items.Clear()
        Openmenuxml()
        Dim id As Long

        ' lblID still holds the index from before the move, so one less is where the feed now
        ' sits.
        id = CLng(lblID.Text) - 1
        lstFeeds.Items(CInt(id)).Selected = True

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Move the feed down

        ' Check its something selected 
        If lstFeeds.SelectedItems.Count < 1 Then
            MessageBox.Show("Please select a feed to move", "Feed Edit", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Check its not already the last one 
        If lstFeeds.SelectedItems(0).Index = lstFeeds.Items.Count - 1 Then Exit Sub


        Dim objrss As New CreateRSS.RSScreater
        objrss.MoveDown(lstFeeds.SelectedItems(0).Text, txtPath.Text)
        lstFeeds.Items.Clear()
        Openmenuxml()
        'Find the item move select it 
        Dim id As Long
        ' One more than the pre-move index held in lblID is the feed's new position.
        id = CLng(lblID.Text) + 1
        lstFeeds.Items(CInt(id)).Selected = True
    End Sub
    Private Sub lstFeeds_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFeeds.DoubleClick
        EditFeed()
    End Sub
End Class
