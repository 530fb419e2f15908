Imports System.Xml
Imports com.galdalor.pelnevan.synergy.common
Imports com.galdalor.pelnevan.synergy.metrics

''' <summary>
''' Message of the Day. The constructor reads the message list (the XML named on the command line
''' with -motd.xml=, else the default feed), keeps the entries addressed to this application and
''' sorts them by id. Two ids are stored in the MessageOfTheDay settings section: the highest
''' acknowledged required message and the highest optional message. NewMessages is True when the
''' feed holds a higher id of either kind. Required messages must be acknowledged in id order
''' before Next or Close is allowed.
''' </summary>
Public Class frmMessageOfTheDay

    Private Const DEFAULT_MOTD_XML As String = "http://motd.synergy.example/motd/SynergyMessageOfTheDayDev.xml"
    Private Const DEFAULT_MOTD_APP_ID As String = "com.galdalor.teso.synergy"
    Private Const LAST_OPTIONAL_KEY As String = "nLastOptional"
    Private Const LAST_ACKNOWLEDGED_KEY As String = "nLastAcked"

    Private Const INSTRUCTION_MUST_ACKNOWLEDGE As String = "This message requires acknowledgement that you have read it. Click the button to indicate that you have read it."
    Private Const INSTRUCTION_MORE_ACKNOWLEDGE As String = "More required messages. Please read all required messages."
    Private Const INSTRUCTION_MORE_OPTIONAL As String = "More non-required messages exist."

    Private Class MOTD
        Public Id As Integer
        Public Url As String
        Public Acknowledge As Boolean
    End Class

    ''' <summary>
    ''' Sorted by ascending id.
    ''' </summary>
    Private lstMessages As New List(Of MOTD)
    Private nCurrentPage As Integer = 0
    Private bNewMessages As Boolean = False
    ''' <summary>
    ''' Highest required id acknowledged in this session.
    ''' </summary>
    Private nLastAcknowledgedId As Integer = 0
    ''' <summary>
    ''' Highest optional id shown in this session; each newly seen one is logged once.
    ''' </summary>
    Private nLastOptionalId As Integer = 0
    Private bCloseEnabled As Boolean = True
    Private settings As SynergySettings = SynergySettings.Instance

    Public Sub New(ByVal strMotdXml As String)
        InitializeComponent()

        If String.IsNullOrEmpty(strMotdXml) Then
            strMotdXml = DEFAULT_MOTD_XML
        End If
        loadMessages(strMotdXml)
    End Sub

    Public ReadOnly Property NewMessages() As Boolean
        Get
            Return bNewMessages
        End Get
    End Property

    Private Sub loadMessages(ByVal strXml As String)
        Try
            Dim doc As New XmlDocument
            doc.Load(strXml)

            For Each xnMessage As XmlNode In doc.SelectNodes("MessageOfTheDay/Message")
                If isForThisApplication(xnMessage.SelectNodes("AppId")) Then
                    Dim msg As New MOTD
                    msg.Id = Integer.Parse(xnMessage.SelectSingleNode("ID").InnerText)
                    msg.Url = xnMessage.SelectSingleNode("URL").InnerText
                    msg.Acknowledge = xnMessage.SelectSingleNode("MustAcknowledge").InnerText.ToUpper() = "YES"
                    lstMessages.Add(msg)
                End If
            Next
            lstMessages.Sort(Function(a, b) a.Id.CompareTo(b.Id))
        Catch ex As Exception
            ' No connection or a broken feed: no messages.
            lstMessages.Clear()
        End Try

        If lstMessages.Count > 0 Then
            bNewMessages = (getStoredLastAcknowledged() < getLastAcknowledgeMessageId()) Or (getStoredLastOptional() < getLastOptionalMessageId())
            nCurrentPage = IIf(bNewMessages, 0, lstMessages.Count - 1)
            displayPage()
        Else
            lblInstructions.Text = "No messages are available."
            btnAcknowledge.Visible = False
            btnPrevious.Enabled = False
            btnNext.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' A message with no AppId elements applies to every application.
    ''' </summary>
    Private Function isForThisApplication(ByVal xnlAppIds As XmlNodeList) As Boolean
        If xnlAppIds Is Nothing OrElse xnlAppIds.Count < 1 Then
            Return True
        End If
        For Each xnAppId As XmlNode In xnlAppIds
            If xnAppId.InnerText = DEFAULT_MOTD_APP_ID Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Function getStoredLastAcknowledged() As Integer
        Return CInt(settings.getValue(SynergySettings.MOTD_SECTION, LAST_ACKNOWLEDGED_KEY, 0))
    End Function

    Private Function getStoredLastOptional() As Integer
        Return CInt(settings.getValue(SynergySettings.MOTD_SECTION, LAST_OPTIONAL_KEY, 0))
    End Function

    ''' <summary>
    ''' Highest required id in the feed, 0 when none requires acknowledgement.
    ''' </summary>
    Private Function getLastAcknowledgeMessageId() As Integer
        Dim msg As MOTD = lstMessages.LastOrDefault(Function(m) m.Acknowledge)
        Return If(msg Is Nothing, 0, msg.Id)
    End Function

    Private Function getLastOptionalMessageId() As Integer
        Dim msg As MOTD = lstMessages.LastOrDefault(Function(m) Not m.Acknowledge)
        Return If(msg Is Nothing, 0, msg.Id)
    End Function

    Private Sub displayPage()
        Dim msg As MOTD = lstMessages(nCurrentPage)
        wbMessage.Navigate(msg.Url)

        If Not msg.Acknowledge AndAlso msg.Id > nLastOptionalId Then
            nLastOptionalId = msg.Id
            SynergyMetricsLog.logData("com.galdalor.pelnevan.synergy.SynergyApp", MetricCode.MessageOfTheDayRead, MetricSubCode.None, CStr(nLastOptionalId))
        End If

        enableButtons()
    End Sub

    Private Sub enableButtons()
        Dim msg As MOTD = lstMessages(nCurrentPage)

        btnAcknowledge.Visible = msg.Acknowledge
        btnAcknowledge.Enabled = msg.Acknowledge AndAlso msg.Id > getStoredLastAcknowledged()
        bCloseEnabled = getStoredLastAcknowledged() >= getLastAcknowledgeMessageId()
        btnClose.Enabled = bCloseEnabled
        btnPrevious.Enabled = nCurrentPage > 0
        ' A required page blocks Next until it is acknowledged, so required messages are read in
        ' id order.
        btnNext.Enabled = nCurrentPage < lstMessages.Count - 1 AndAlso _
            (Not msg.Acknowledge OrElse nLastAcknowledgedId >= msg.Id OrElse Not btnAcknowledge.Enabled)

        If Not bCloseEnabled Then
            lblInstructions.Text = IIf(msg.Acknowledge AndAlso msg.Id > nLastAcknowledgedId AndAlso btnAcknowledge.Enabled, INSTRUCTION_MUST_ACKNOWLEDGE, INSTRUCTION_MORE_ACKNOWLEDGE)
        ElseIf getLastOptionalMessageId() > getStoredLastOptional() Then
            lblInstructions.Text = INSTRUCTION_MORE_OPTIONAL
        Else
            lblInstructions.Text = String.Empty
        End If

        If bDeveloperFlag Then
            lblDevDebug.Text = String.Format("index:{0} of {1},id:{2},ackd:{3},ackRq:{4},lastOpt:{5}", nCurrentPage, lstMessages.Count - 1, msg.Id, nLastAcknowledgedId, getLastAcknowledgeMessageId(), getLastOptionalMessageId())
        End If
        lblDevDebug.Visible = bDeveloperFlag

        If bCloseEnabled Then
            settings.setValue(SynergySettings.MOTD_SECTION, LAST_OPTIONAL_KEY, getLastOptionalMessageId())
            settings.save()
        End If
    End Sub

    Private Sub btnAcknowledge_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAcknowledge.Click
        Dim msg As MOTD = lstMessages(nCurrentPage)
        If msg.Acknowledge AndAlso msg.Id > nLastAcknowledgedId Then
            nLastAcknowledgedId = msg.Id
            SynergyMetricsLog.logData("com.galdalor.pelnevan.synergy.SynergyApp", MetricCode.MessageOfTheDayRead, MetricSubCode.None, CStr(nLastAcknowledgedId))
        End If

        ' Stored only once every required message has been acknowledged.
        If nLastAcknowledgedId = getLastAcknowledgeMessageId() Then
            settings.setValue(SynergySettings.MOTD_SECTION, LAST_ACKNOWLEDGED_KEY, nLastAcknowledgedId)
            settings.save()
        End If

        enableButtons()
    End Sub

    Private Sub btnPrevious_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrevious.Click
        nCurrentPage -= 1
        displayPage()
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNext.Click
        nCurrentPage += 1
        displayPage()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    ''' <summary>
    ''' The window cannot be closed while required messages are unacknowledged.
    ''' </summary>
    Private Sub frmMessageOfTheDay_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If Not bCloseEnabled AndAlso e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
        End If
    End Sub

End Class
