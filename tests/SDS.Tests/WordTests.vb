Imports Xunit
Imports DocumentFormat.OpenXml.Packaging
Imports Syncfusion.Windows.Forms.Tools
Imports W = DocumentFormat.OpenXml.Wordprocessing

''' <summary>
''' Job 7: the Word output. Its dialog (frmChooseDocModules) is worked as a user works it: modules
''' chosen from the left tree or a preset, ordered in the right one, then Generate merges them from
''' the design into one document under the project's "Word Doc" folder.
''' </summary>
Public Class WordTests

    Private Const Chooser As String = "Choose Document Modules"

    ''' <summary>A design whose My Portfolio project has a customer with an address and notes.</summary>
    Private Shared Function NewReportProject(ByVal strProject As String) As SDSProject
        Dim proj As SDSProject = NewProject("Acme", strProject)
        proj.MPProject.Customer = New GaldaLor.Synergy.MyPortfolio.Model.Customer()
        proj.MPProject.Customer.Addresses.Add(New GaldaLor.Synergy.MyPortfolio.Model.Address() With {.Street1 = "1 Main St", .Street2 = "", .City = "Oslo", .Country = "NO", .PostalCode = "0150"})
        proj.MPProject.Notes = "Two sites consolidated onto one cluster."
        Return proj
    End Function

#Region "the dialog, as the user works it"
    Private Class Dialog
        Public ReadOnly Form As Form

        Public Sub New(ByVal f As Form)
            Form = f
        End Sub

        Public Function Control(Of T As Control)(ByVal strName As String) As T
            Return CType(All(Form).Single(Function(c) c.Name = strName), T)
        End Function

        Public ReadOnly Property Left As TreeViewAdv
            Get
                Return Control(Of TreeViewAdv)("TreeViewAdv1")
            End Get
        End Property

        Public ReadOnly Property Right As TreeViewAdv
            Get
                Return Control(Of TreeViewAdv)("TreeViewAdv2")
            End Get
        End Property

        Public Function Button(ByVal strName As String) As Button
            Return Control(Of Button)("Button_" & strName)
        End Function

        ''' <summary>The right list, top to bottom.</summary>
        Public Function Chosen() As String()
            Return Right.Nodes.Cast(Of TreeNodeAdv)().Select(Function(n) n.Text).ToArray()
        End Function

        ''' <summary>The left tree: each group and its modules (sorted here: they come in the folder's order).</summary>
        Public Function Offered() As String()
            Return Left.Nodes.Cast(Of TreeNodeAdv)().Select(Function(g) g.Text & ": " & String.Join(", ", g.Nodes.Cast(Of TreeNodeAdv)().Select(Function(n) n.Text).OrderBy(Function(t) t, StringComparer.Ordinal))).ToArray()
        End Function

        Public Function Node(ByVal tree As TreeViewAdv, ByVal strText As String) As TreeNodeAdv
            Return Flatten(tree.Nodes).Single(Function(n) n.Text = strText)
        End Function

        Private Shared Function Flatten(ByVal nodes As TreeNodeAdvCollection) As IEnumerable(Of TreeNodeAdv)
            Return nodes.Cast(Of TreeNodeAdv)().SelectMany(Function(n) {n}.Concat(Flatten(n.Nodes)))
        End Function

        ''' <summary>Clicks a module in the left tree.</summary>
        Public Sub PickLeft(ByVal strText As String)
            Left.SelectedNode = Node(Left, strText)
            Raise(Left, "OnClick", EventArgs.Empty)
        End Sub

        ''' <summary>Clicks a module in the left tree, then Add (">>").</summary>
        Public Sub Add(ByVal strText As String)
            PickLeft(strText)
            Button("Add").PerformClick()
        End Sub

        Public Sub DoubleClickLeft(ByVal strText As String)
            Left.SelectedNode = Node(Left, strText)
            Raise(Left, "OnDoubleClick", EventArgs.Empty)
        End Sub

        ''' <summary>Presses the mouse on a module of the right list.</summary>
        Public Sub PickRight(ByVal strText As String)
            Dim n As TreeNodeAdv = Node(Right, strText)
            Right.SelectedNode = n
            Raise(Right, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, n.Bounds.X + 2, n.Bounds.Y + n.Bounds.Height \ 2, 0))
        End Sub

        Public Function GenerateError() As String
            Dim provider As ErrorProvider = CType(Form.GetType().GetProperty("ErrorProvider1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Form), ErrorProvider)
            Return provider.GetError(Button("Generate"))
        End Function

        Private Shared Sub Raise(ByVal c As Control, ByVal strMethod As String, ByVal e As EventArgs)
            c.GetType().GetMethod(strMethod, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
        End Sub
    End Class

    ''' <summary>
    ''' Runs the Word output; once its dialog shows, work runs in it (after the dialog timer has
    ''' returned, so the dialogs it opens are answered too) and the dialog is then closed.
    ''' </summary>
    Private Shared Sub RunWordOutput(ByVal proj As SDSProject, ByVal work As Action(Of Dialog))
        Dim err As Exception = Nothing
        Answers(Chooser) = Sub(f) f.BeginInvoke(Sub()
                                                    InProgramFolder()
                                                    Try
                                                        work(New Dialog(f))
                                                    Catch ex As Exception
                                                        err = ex
                                                    Finally
                                                        f.DialogResult = DialogResult.Cancel
                                                    End Try
                                                End Sub)
        OutputPlugin("Word Output").Run(proj)
        If err IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(err).Throw()
    End Sub
#End Region

#Region "the document written"
    ''' <summary>The report's paragraphs outside tables, its table rows (cells joined by " | ") and more.</summary>
    Private Class Report
        Public ReadOnly Paragraphs As String()
        Public ReadOnly Rows As String()
        Public ReadOnly Sections As Integer
        Public ReadOnly Properties As Dictionary(Of String, String)
        Public ReadOnly Bookmarks As String()

        Public Sub New(ByVal strFile As String)
            Using doc As WordprocessingDocument = WordprocessingDocument.Open(strFile, False)
                Dim body As W.Body = doc.MainDocumentPart.Document.Body
                Paragraphs = body.Elements(Of W.Paragraph)().Select(AddressOf Visible).Where(Function(t) t <> "").ToArray()
                Rows = body.Descendants(Of W.TableRow)().Select(Function(r) String.Join(" | ", r.Elements(Of W.TableCell)().Select(Function(c) String.Join(" ", c.Elements(Of W.Paragraph)().Select(AddressOf Visible))))).ToArray()
                Sections = body.Descendants(Of W.SectionProperties)().Count()
                Properties = doc.CustomFilePropertiesPart.Properties.Elements(Of DocumentFormat.OpenXml.CustomProperties.CustomDocumentProperty)().ToDictionary(Function(p) p.Name.Value, Function(p) p.InnerText)
                Bookmarks = body.Descendants(Of W.BookmarkStart)().Select(Function(b) b.Name.Value).ToArray()
            End Using
        End Sub

        ''' <summary>The text a reader sees: field results, not codes; a line break as a line feed.</summary>
        Private Shared Function Visible(ByVal p As W.Paragraph) As String
            Dim text As New Text.StringBuilder()
            Dim inCode As New Stack(Of Boolean)
            For Each r As W.Run In p.Elements(Of W.Run)()
                For Each e As DocumentFormat.OpenXml.OpenXmlElement In r.ChildElements
                    Dim fc As W.FieldChar = TryCast(e, W.FieldChar)
                    If fc IsNot Nothing Then
                        If fc.FieldCharType.Value = W.FieldCharValues.Begin Then
                            inCode.Push(True)
                        ElseIf fc.FieldCharType.Value = W.FieldCharValues.Separate Then
                            inCode.Pop() : inCode.Push(False)
                        Else
                            inCode.Pop()
                        End If
                    ElseIf inCode.Count > 0 AndAlso inCode.Peek() Then
                    ElseIf TypeOf e Is W.Text Then
                        text.Append(CType(e, W.Text).Text)
                    ElseIf TypeOf e Is W.Break AndAlso CType(e, W.Break).Type Is Nothing Then
                        text.Append(vbLf)
                    End If
                Next
            Next
            Return text.ToString()
        End Function
    End Class
#End Region

    <Fact>
    Public Sub ChosenModulesAreMergedIntoOneDocument()
        OnUi(Sub()
                 Dim proj As SDSProject = NewReportProject("Word")
                 Dim languages, offered, chosen As String()
                 Dim generateAfter As New List(Of Boolean)
                 Dim errors As New List(Of String)
                 Dim titleDisabled, lastEnabledAgain As Boolean
                 Dim nSaid As Integer = Said.Count
                 RunWordOutput(proj, Sub(d)
                                         languages = d.Control(Of ComboBox)("ComboBox_Language").Items.Cast(Of String)().ToArray()
                                         offered = d.Offered()
                                                                 generateAfter.Add(d.Button("Generate").Enabled)
                                         ' Title first; alone, it is not yet a document.
                                         d.Add("RDS_Title_Page")
                                         titleDisabled = Not d.Node(d.Left, "RDS_Title_Page").Enabled
                                         generateAfter.Add(d.Button("Generate").Enabled)
                                         errors.Add(d.GenerateError())
                                         ' Added with Add, a module goes before the last one: the last page
                                         ' comes out on top, and the order is refused.
                                         d.Add("RDS_Last_Page")
                                         generateAfter.Add(d.Button("Generate").Enabled)
                                         errors.Add(d.GenerateError())
                                         ' Up puts the title back on top: now a document.
                                         d.PickRight("RDS_Title_Page")
                                         d.Button("Up").PerformClick()
                                         generateAfter.Add(d.Button("Generate").Enabled)
                                         ' The last page removed (its left node usable again) and
                                         ' double-clicked back: a double-click appends at the end.
                                         d.PickRight("RDS_Last_Page")
                                         d.Button("Remove").PerformClick()
                                         lastEnabledAgain = d.Node(d.Left, "RDS_Last_Page").Enabled
                                         generateAfter.Add(d.Button("Generate").Enabled)
                                         errors.Add(d.GenerateError())
                                         d.DoubleClickLeft("RDS_Last_Page")
                                         generateAfter.Add(d.Button("Generate").Enabled)
                                         errors.Add(d.GenerateError())
                                         For Each strModule As String In {"Introduction", "Controllers", "Aggregates", "Volumes", "NAS_Shares", "LUNs"}
                                             d.Add(strModule)
                                         Next
                                         ' LUNs up above the NAS shares.
                                         d.PickRight("LUNs")
                                         d.Button("Up").PerformClick()
                                         chosen = d.Chosen()
                                         d.Button("Generate").PerformClick()
                                     End Sub)

                 ' One language a folder, in the order the folder lists them.
                 Assert.Equal({"Deutsch", "English"}, languages.OrderBy(Function(l) l))
                 ' Groups sorted by name; the SMVI folder is not offered.
                 Assert.Equal({"General: Introduction, RDS_Last_Page, RDS_Title_Page", "NAS: NAS_Shares", "SAN: LUNs", "Storage: Aggregates, Controllers, Volumes"}, offered)
                 Assert.True(titleDisabled)
                 Assert.True(lastEnabledAgain)
                 Assert.Equal({False, False, False, True, False, True}, generateAfter)
                 Const strLastError As String = "Last page must be the last module of a document. Please move the last page down to the bottom."
                 Assert.Equal({strLastError, "Must have a Title Page as the first module of a document.", strLastError, ""}, errors)
                 Assert.Equal({"RDS_Title_Page", "Introduction", "Controllers", "Aggregates", "Volumes", "LUNs", "NAS_Shares", "RDS_Last_Page"}, chosen)

                 Dim strFile As String = OutputDir("Acme", "Word", "Word Doc", "RDSPlus_Doc.doc")
                 Dim report As New Report(strFile)
                 ' The modules in the chosen order. The CIFS and NFS parts and the FC target ports are
                 ' dropped with their bookmarks (their tables are empty), the qtrees are kept. The table
                 ' of contents was updated before that, so it still lists the dropped headings. The
                 ' My Portfolio project gives no consultant: that field keeps the template's text.
                 Assert.Equal({"Storage Design", "Customer: Acme", "Project: Word", "Document version: 1.0", "Contents",
                               String.Join(vbLf, {"Introduction", "Storage controllers", "Disk allocation", "Aggregates", "Volumes", "Qtrees", "LUNs", "FC target ports", "Initiator groups", "CIFS shares", "NFS exports", "Document information"}),
                               "Introduction", "This document describes the storage design of Word for Acme at 1 Main St  Oslo, NO 0150.", "Two sites consolidated onto one cluster.",
                               "Storage controllers", "Disk allocation", "Aggregates", "Volumes", "Qtrees", "LUNs", "Initiator groups",
                               "Document information", "Prepared by _ConsultantName for Acme.", "End of document."}, report.Paragraphs)
                 ' Each region's row once for each row of its table; filer2 has no disks allocated, so the
                 ' disk allocation view leaves it out. Usable: 12 data disks of 418 GB, less 10% WAFL
                 ' reserve and the 5% snap reserve.
                 Assert.Equal({"Controller | Model | Data ONTAP | Partner | Cabinet", "filer1 | FAS3140HA | 7.3.1 | filer2 | 1", "filer2 | FAS3140HA | 7.3.1 | filer1 | 1",
                               "Controller | Disk type | Disks | Spares | Raw size", "filer1 | 450SAS15K | 14 | 2 | 7200",
                               "Controller | Aggregate | RAID | RAID group size | Disks | Disk type | Usable", "filer1 | aggr1 | RAID-DP | 14 | 14 | 450SAS15K | 4288 GiB",
                               "Controller | Aggregate | Volume | Size | Security", "filer1 | aggr1 | vol1 | 500 GB | unix",
                               "Controller | Volume | Qtree | Security", "filer1 | vol1 | q1 | unix",
                               "Controller | Path | Size | OS type | Mapped to", "filer1 | /vol/vol1/lun1 | 100 GB | windows | ig_host1",
                               "Controller | Initiator group | OS type | Protocol | Initiators", "filer1 | ig_host1 | windows | FCP | host1:hba0"}, report.Rows)
                 ' One section for the modules, the initiator groups' landscape page, the last page.
                 Assert.Equal(3, report.Sections)
                 Assert.Equal({"QTreeView"}, report.Bookmarks)
                 Assert.Equal("Acme", report.Properties("_CustomerName"))
                 Assert.Equal("Word", report.Properties("_ProjectName"))
                 Assert.Equal("1 Main St  Oslo, NO 0150", report.Properties("_Customer_Location"))
                 Assert.Equal("1.0", report.Properties("_DocumentVersion"))
                 Assert.Contains("3 Word/Acme", Owner.Metrics)
                 Assert.Contains(Said.Skip(nSaid), Function(s) s.Contains("The Word Document Output has completed."))
             End Sub)
    End Sub

    <Fact>
    Public Sub PresetsFillTheListAndAnExistingReportIsReplacedOrKept()
        OnUi(Sub()
                 Dim proj As SDSProject = NewReportProject("Preset")
                 ' A second volume, added after vol1 but before it by name.
                 Dim vol1 As FilerDataSet.FlexVolRow = proj.FilerDS.FlexVol.Single()
                 Dim vol As FilerDataSet.FlexVolRow = proj.FilerDS.FlexVol.NewFlexVolRow()
                 vol.FilerID = vol1.FilerID : vol.AggregateID = vol1.AggregateID : vol.Name = "avol"
                 vol.Size = 200 : vol.Unit = "GB" : vol.SnapReserve = 0.2 : vol.AutoSize = False : vol.VolumePreset = "SANFull"
                 vol.SecurityStyle = "ntfs" : vol.vFilerID = vol1.vFilerID
                 proj.FilerDS.FlexVol.AddFlexVolRow(vol)
                 Dim strDir As String = OutputDir("Acme", "Preset", "Word Doc")
                 Dim strFile As String = Path.Combine(strDir, "RDSPlus_Doc.doc")
                 Dim volumes = Function(strPath As String) New Report(strPath).Rows.Where(Function(r) r Like "filer1 | aggr1 | * | * GB | *").Select(Function(r) r.Split(New String() {" | "}, StringSplitOptions.None)(2)).ToArray()
                 Dim san, hardware As String(), sanDisabled As Boolean
                 Dim unsorted, sorted As String()
                 Dim nSeen As Integer = Seen.Count

                 RunWordOutput(proj, Sub(d)
                                         Dim presets As ComboBox = d.Control(Of ComboBox)("ComboBox1")
                                         presets.SelectedIndex = presets.FindStringExact("SAN Design")
                                         san = d.Chosen()
                                         sanDisabled = san.All(Function(m) Not d.Node(d.Left, m).Enabled) AndAlso d.Node(d.Left, "NAS_Shares").Enabled
                                         d.Button("Generate").PerformClick()
                                         unsorted = volumes(strFile)
                                         ' Again, sorted: the report is there, and Yes replaces it.
                                         Answers("Confirm file replace") = Sub(f) f.DialogResult = DialogResult.Yes
                                         d.Control(Of CheckBox)("chkSort").Checked = True
                                         d.Button("Generate").PerformClick()
                                         sorted = volumes(strFile)
                                         ' Another preset replaces the list; No to replacing saves the
                                         ' report where the save dialog says.
                                         presets.SelectedIndex = presets.FindStringExact("Hardware Only")
                                         hardware = d.Chosen()
                                         Answers("Confirm file replace") = Sub(f) f.DialogResult = DialogResult.No
                                         ' (after the timer has returned: the file dialog may open a message of its own)
                                         Answers("Save As") = Sub(f) f.BeginInvoke(Sub()
                                                                                       All(f).OfType(Of ComboBox)().Single(Function(c) c.Text = "RDSPlus_Doc.doc").Text = Path.Combine(strDir, "Hardware.doc")
                                                                                       All(f).OfType(Of Button)().Single(Function(b) b.Text = "Save").PerformClick()
                                                                                   End Sub)
                                         d.Button("Generate").PerformClick()
                                     End Sub)
                 Answers.Remove("Confirm file replace")
                 Answers.Remove("Save As")

                 Assert.Equal({"RDS_Title_Page", "Introduction", "Controllers", "Aggregates", "Volumes", "LUNs", "RDS_Last_Page"}, san)
                 Assert.True(sanDisabled)
                 Assert.Equal({"vol1", "avol"}, unsorted)
                 Assert.Equal({"avol", "vol1"}, sorted)
                 Assert.Equal({"RDS_Title_Page", "Controllers", "Aggregates", "RDS_Last_Page"}, hardware)
                 ' The kept report still has its volumes; the one saved beside it has none.
                 Assert.Equal({"avol", "vol1"}, volumes(strFile))
                 Assert.DoesNotContain("Volumes", New Report(Path.Combine(strDir, "Hardware.doc")).Paragraphs)
                 Assert.Contains("Aggregates", New Report(Path.Combine(strDir, "Hardware.doc")).Paragraphs)
                 Assert.Equal(3, Owner.Metrics.Where(Function(m) m = "3 Preset/Acme").Count())
                 Assert.Equal(2, Seen.Skip(nSeen).Count(Function(t) t = "Confirm file replace"))
             End Sub)
    End Sub

    <Fact>
    Public Sub AnotherLanguageOffersItsOwnModulesAndCanBeMadeTheDefault()
        OnUi(Sub()
                 Dim proj As SDSProject = NewReportProject("Sprache")
                 Dim before, offered, afterPreset As String()
                 Dim reopened As String = Nothing
                 Try
                     RunWordOutput(proj, Sub(d)
                                             Dim presets As ComboBox = d.Control(Of ComboBox)("ComboBox1")
                                             presets.SelectedIndex = presets.FindStringExact("Full Design")
                                             before = d.Chosen()
                                             d.Control(Of ComboBox)("ComboBox_Language").SelectedItem = "Deutsch"
                                             offered = d.Offered()
                                             ' The language change empties the list; the preset keeps only the
                                             ' modules this language has.
                                             presets.SelectedIndex = presets.FindStringExact("Full Design")
                                             afterPreset = d.Chosen()
                                             d.Button("MakeDefault").PerformClick()
                                             d.Button("Generate").PerformClick()
                                         End Sub)
                     RunWordOutput(proj, Sub(d) reopened = CStr(d.Control(Of ComboBox)("ComboBox_Language").SelectedItem))
                 Finally
                     SDS_Globals.ASPEN_Settings("DefaultOutputLanguage") = "English"
                 End Try

                 Assert.Equal(8, before.Length)
                 Assert.Equal({"Allgemein: RDS_Last_Page, RDS_Title_Page"}, offered)
                 Assert.Equal({"RDS_Title_Page", "RDS_Last_Page"}, afterPreset)
                 Assert.Equal("Deutsch", reopened)
                 Assert.Equal({"Speicherdesign", "Kunde: Acme", "Projekt: Sprache", "Ende des Dokuments."}, New Report(OutputDir("Acme", "Sprache", "Word Doc", "RDSPlus_Doc.doc")).Paragraphs)
             End Sub)
    End Sub

    <Fact>
    Public Sub ReportErrorsAreShownAndTheViewsTakenOut()
        OnUi(Sub()
                 ' The report's folder cannot be made: a file stands in its place.
                 Dim proj As SDSProject = NewReportProject("Blocked")
                 Directory.CreateDirectory(OutputDir("Acme", "Blocked"))
                 File.WriteAllText(OutputDir("Acme", "Blocked", "Word Doc"), "")
                 Dim tablesBefore As Integer = proj.FilerDS.Tables.Count
                 Dim nSeen As Integer = Seen.Count
                 RunWordOutput(proj, Sub(d)
                                         Dim presets As ComboBox = d.Control(Of ComboBox)("ComboBox1")
                                         presets.SelectedIndex = presets.FindStringExact("Hardware Only")
                                         d.Button("Generate").PerformClick()
                                     End Sub)
                 ' A language whose title page is no Word document.
                 Dim strBroken As String = Path.Combine(ASPEN_Util.GetPluginDirectory().Replace("\", "/"), "DocumentModules", "Broken", "General")
                 Directory.CreateDirectory(strBroken)
                 Dim proj2 As SDSProject = NewReportProject("Broken")
                 Try
                     File.WriteAllText(Path.Combine(strBroken, "RDS_Title_Page.doc"), "not a document")
                     File.Copy(Path.Combine(strBroken, "../../English/General/RDS_Last_Page.doc"), Path.Combine(strBroken, "RDS_Last_Page.doc"))
                     RunWordOutput(proj2, Sub(d)
                                              d.Control(Of ComboBox)("ComboBox_Language").SelectedItem = "Broken"
                                              d.Add("RDS_Title_Page")
                                              d.DoubleClickLeft("RDS_Last_Page")
                                              d.Button("Generate").PerformClick()
                                          End Sub)
                 Finally
                     Directory.Delete(Path.GetDirectoryName(strBroken), True)
                 End Try

                 Dim messages As String() = Seen.Skip(nSeen).Zip(Said.Skip(nSeen), Function(t, m) t & ": " & m).Where(Function(m) Not m.StartsWith(Chooser)).ToArray()
                 Assert.Equal({"Output Error: Cannot save document because another process (probably Microsoft Word) already has this file open.",
                               "Error: The system cannot produce the output. Please try again. If the problem persists, please contact Synergy support team."}, messages)
                 ' The views added for the merge are gone again, and nothing was written.
                 Assert.Equal(tablesBefore, proj.FilerDS.Tables.Count)
                 Assert.False(proj2.FilerDS.Tables.Contains("FlexVolView"))
                 Assert.False(Directory.Exists(OutputDir("Acme", "Broken", "Word Doc")))
             End Sub)
    End Sub

End Class
