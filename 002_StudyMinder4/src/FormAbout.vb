Public NotInheritable Class FormAbout
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Fills the labels from the assembly information, then reads the code and EULA date from the
    ''' shared XML file. Any exception while reading or parsing that file is caught and ignored, so
    ''' the rest of the form still shows.
    ''' </summary>
    Private Sub FormAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Elements are matched with an empty namespace, so the file's elements must not declare a
        ' default namespace or they are not found.
        Dim ns As System.Xml.Linq.XNamespace = ""
        Dim user As XName = ns.GetName("User")
        Dim code As XName = ns.GetName("Code")
        Dim eulaDate As XName = ns.GetName("Eula_date")

        ' The form takes its contents from the assembly information for this app, accessible in My.Application.Info
        Dim strApplicationTitle As String
        ' When the Title attribute is empty, the title falls back to the assembly name with
        ' everything after its last dot removed.
        If My.Application.Info.Title <> "" Then
            strApplicationTitle = My.Application.Info.Title
        Else
            strApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        ' Form title   
        Me.Text = String.Format("About {0}", strApplicationTitle)
        ' Then the info elements becomes (trivial in design) labels in the form 
        ProductNameLabel.Text = My.Application.Info.ProductName & " user"
        ProductNameLabel.Text = My.Application.Info.ProductName

        VersionLabel.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        CopyrightLabel.Text = My.Application.Info.Copyright
        CompanyNameLabel.Text = My.Application.Info.CompanyName
        ' Cleared first, so a missing or unreadable file leaves both boxes empty.
        TextCode.Text = ""
        TextDate.Text = ""
        ' CommonApplicationData is one folder for the whole machine, so every Windows account
        ' reads the same file.
        Dim filePath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Studyminder User.xml"

        Try
            Dim settings As New System.Xml.XmlReaderSettings()
            ' The reader refuses DTDs and resolves nothing external while loading.
            settings.DtdProcessing = System.Xml.DtdProcessing.Prohibit
            settings.XmlResolver = Nothing
            settings.IgnoreWhitespace = True
            Dim xmlDoc As System.Xml.Linq.XDocument
            Using reader As System.Xml.XmlReader = System.Xml.XmlReader.Create(filePath, settings)
                xmlDoc = XDocument.Load(reader)
            End Using

            Dim sStudyMinderUser = From item In xmlDoc.Descendants(user)
                                   Select item
            ' The body runs once per User element, so with none the boxes stay empty. Each pass
            ' writes the first Code and Eula_date elements found anywhere in the document, not
            ' necessarily those inside that User.
            For Each item In sStudyMinderUser
                TextCode.Text = xmlDoc.Descendants(code).Value.ToString
                TextDate.Text = xmlDoc.Descendants(eulaDate).Value.ToString
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub WebsiteLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles WebsiteLink.LinkClicked
        Dim url As String = CStr(e.Link.LinkData)
        ' Always opens this fixed address in the default browser.
        Process.Start("http://www.learningplanner.example")
    End Sub

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        Me.Close()
    End Sub
End Class
