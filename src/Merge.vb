' Merges numbered XML fragment files from the temp folder into one document each for calendar,
' contacts and tasks, then sorts each merged document into its final file with an XSLT stylesheet.
' QLMergeXML drives the run: it calls the three merge functions, then transforms CalMerge,
' ConMerge and TskMerge into Calendar, Contacts and Tasks. Each merge writes a root element
' holding the Outlook user name, a save timestamp, a Translations block of label strings taken
' from globals, one container gathering the items of every source file, and the summed item count.
' Every routine brackets its work with QLTraceEnter and QLTraceExit and reports exceptions through
' QLErrMsg.
Imports System.xml
Imports System.IO
Imports Microsoft.VisualBasic
Imports Microsoft.Office.Interop.Outlook


Module Merge

    ''' <summary>
    ''' Returns False only when a sort step throws. The merge functions catch their own errors and
    ''' their results are not read here, so a failed merge is reported once and the sorts still run.
    ''' </summary>
    Public Function QLMergeXML() As Boolean

        Dim blnResult As Boolean
        ' One transform object serves all three sorts, since each Load replaces the stylesheet it
        ' held before.
        Dim xsltTask As New System.Xml.Xsl.XslTransform

        blnResult = True
        QLTraceEnter("QLMergeXML")

        Try

            QLMergeCalendarXML()
            QLMergeContactsXML()
            QLMergeTasksXML()

            ' Each sort reads the merge file written just above, so the three merges must run
            ' before this point.
            xsltTask.Load(gstrQLHomeDir & "\XSL\CalSort.xsl")
            ' Transform reads the merge file from disk and writes the sorted result to the second
            ' path.
            xsltTask.Transform(gstrTempSyviTorDir & "\CalMerge.XML", gstrTempSyviTorDir & "\Calendar.XML")

            xsltTask.Load(gstrQLHomeDir & "\XSL\ConSort.xsl")
            xsltTask.Transform(gstrTempSyviTorDir & "\ConMerge.XML", gstrTempSyviTorDir & "\Contacts.XML")

            xsltTask.Load(gstrQLHomeDir & "\XSL\TskSort.xsl")
            xsltTask.Transform(gstrTempSyviTorDir & "\TskMerge.XML", gstrTempSyviTorDir & "\Tasks.XML")

        Catch

            ' Any failure in loading or transforming ends the remaining sorts at once, so later
            ' output files keep whatever they held before.
            QLErrMsg()
            blnResult = False

        End Try

        QLTraceExit()
        Return blnResult

    End Function

    ''' <summary>
    ''' Source files must be numbered without gaps from 1, because the loop stops at the first
    ''' missing number. With Cal1, Cal2 and Cal4 present, only Cal1 and Cal2 are merged. With no
    ''' Cal1, the output has an empty Appointments element and a count of 0.
    ''' </summary>
    Public Function QLMergeCalendarXML() As Boolean

        Dim blnResult As Boolean
        Dim intFileCounter As Integer
        Dim intNumberOfItems As Integer
        Dim xmlnrNodeReaderSource As XmlNodeReader

        Dim xmldCalSource As Xml.XmlDocument
        Dim xmlwCalTarget As XmlTextWriter
        Dim strCurrentCalFile As String
        Dim strInnerXML As String

        blnResult = True
        intNumberOfItems = 0
        ' A single XmlDocument is reused for every source file, as each Load replaces its whole
        ' content.
        xmldCalSource = New XmlDocument
        xmlnrNodeReaderSource = Nothing
        xmlwCalTarget = Nothing
        QLTraceEnter("QLMergeCalendarXML")

        Try

            ' A Nothing encoding makes the writer emit UTF-8 with no encoding attribute in the
            ' declaration. Any CalMerge.XML from an earlier run is overwritten.
            xmlwCalTarget = New XmlTextWriter(gstrTempSyviTorDir & "\CalMerge.XML", Nothing)

            xmlwCalTarget.Formatting = Formatting.Indented
            xmlwCalTarget.WriteStartDocument()
            xmlwCalTarget.WriteStartElement("CalendarData")
            xmlwCalTarget.WriteElementString("User", gnsOutlookNamespace.CurrentUser.Name)
            ' The "s" format gives the sortable yyyy-MM-ddTHH:mm:ss pattern, which does not depend
            ' on culture.
            xmlwCalTarget.WriteElementString("LastSaved", Now.ToString("s"))

            ' Translations is written before Appointments, so it comes ahead of the items in the
            ' merged document.
            QLWriteCalBrowserLabels(xmlwCalTarget)

            xmlwCalTarget.WriteStartElement("Appointments")

            intFileCounter = 1
            strCurrentCalFile = gstrTempSyviTorDir & "\Cal" & intFileCounter & ".XML"

            Do While File.Exists(strCurrentCalFile)

                xmldCalSource.Load(strCurrentCalFile)
                xmlnrNodeReaderSource = New XmlNodeReader(xmldCalSource)

                ' Read walks every node of the loaded document in document order.
                Do While xmlnrNodeReaderSource.Read()
                    If xmlnrNodeReaderSource.NodeType = XmlNodeType.Element Then

                        ' ReadInnerXml returns only the children as text, so the Appointments tags
                        ' of each source are dropped. Their items become siblings under the one
                        ' Appointments element opened above.
                        If xmlnrNodeReaderSource.Name = "Appointments" Then
                            strInnerXML = xmlnrNodeReaderSource.ReadInnerXml()
                            ' WriteRaw copies the text without escaping or checking it, so the
                            ' merged file is well formed only if each fragment is.
                            xmlwCalTarget.WriteRaw(strInnerXML)
                        End If

                        ' The second test is not an Else. After ReadInnerXml the reader sits on
                        ' the node that follows the Appointments end tag, so a NumberOfItems
                        ' element directly after it is matched here in the same pass.
                        If xmlnrNodeReaderSource.Name = "NumberOfItems" Then
                            ' The element text is converted to a number for the sum, so counts of
                            ' "12" and "5" give 17. Non-numeric text throws, which ends the whole
                            ' merge in the Catch.
                            intNumberOfItems = intNumberOfItems + xmlnrNodeReaderSource.ReadElementString()
                        End If

                    End If

                Loop

                ' Only the reader is closed. The document object lives on for the next file.
                xmlnrNodeReaderSource.Close()

                intFileCounter += 1
                strCurrentCalFile = gstrTempSyviTorDir & "\Cal" & intFileCounter & ".XML"

            Loop

            ' This closes Appointments, so the total count is written as its sibling and not as
            ' one of the items.
            xmlwCalTarget.WriteEndElement()
            xmlwCalTarget.WriteElementString("NumberOfItems", intNumberOfItems)
            ' This closes the CalendarData root.
            xmlwCalTarget.WriteEndElement()
            xmlwCalTarget.WriteEndDocument()
            xmlwCalTarget.Flush()
            xmlwCalTarget.Close()

        Catch

            QLErrMsg()
            ' The writer is still Nothing if its constructor failed. Otherwise the file is closed
            ' with whatever was written so far, and the sort step later reads that file.
            If Not xmlwCalTarget Is Nothing Then
                xmlwCalTarget.Flush()
                xmlwCalTarget.Close()
            End If
            blnResult = False

        End Try

        QLTraceExit()
        Return blnResult

    End Function


    ''' <summary>
    ''' Writes one element per calendar label, each holding the text of a global string. Errors are
    ''' reported and swallowed, so the calling merge goes on writing.
    ''' </summary>
    Public Sub QLWriteCalBrowserLabels(ByVal xmlwTargetFile As XmlTextWriter)

        QLTraceEnter("QLWriteCalBrowserLabels")

        Try
            xmlwTargetFile.WriteStartElement("Translations")
            xmlwTargetFile.WriteElementString("StartTimeString", gstrStartTimeString)
            xmlwTargetFile.WriteElementString("SubjectString", gstrSubjectString)
            xmlwTargetFile.WriteElementString("LocationString", gstrLocationString)
            xmlwTargetFile.WriteElementString("EndTimeString", gstrEndTimeString)
            xmlwTargetFile.WriteElementString("OrganizerString", gstrOrganizerString)
            xmlwTargetFile.WriteElementString("RequiredAttendeesString", gstrReqAttendeesString)
            xmlwTargetFile.WriteElementString("OptionalAttendeesString", gstrOptAttendeesString)
            xmlwTargetFile.WriteElementString("RecurringString", gstrRecurringString)
            xmlwTargetFile.WriteElementString("BusyStatusString", gstrBusyStatusString)
            xmlwTargetFile.WriteElementString("BodyString", gstrBodyString)
            xmlwTargetFile.WriteElementString("AllDayEventString", gstrAllDayEventString)
            xmlwTargetFile.WriteEndElement()

        Catch

            QLErrMsg()

        End Try

        QLTraceExit()

    End Sub

    ''' <summary>
    ''' Follows the same steps as the calendar merge, but reads Con1.XML, Con2.XML and so on into
    ''' ConMerge.XML under a ContactData root. The same gap rule applies: numbering must run from 1
    ''' without gaps.
    ''' </summary>
    Public Function QLMergeContactsXML() As Boolean

        Dim blnResult As Boolean
        Dim intFileCounter As Integer
        Dim intNumberOfItems As Integer
        Dim xmlnrNodeReaderSource As XmlNodeReader

        Dim xmldConSource As Xml.XmlDocument
        Dim xmlwConTarget As XmlTextWriter
        Dim strCurrentConFile As String
        Dim strInnerXML As String

        blnResult = True
        intNumberOfItems = 0
        xmldConSource = New XmlDocument
        xmlnrNodeReaderSource = Nothing
        xmlwConTarget = Nothing
        QLTraceEnter("QLMergeContactsXML")

        Try

            ' Any ConMerge.XML from an earlier run is overwritten, and the file is written as
            ' UTF-8.
            xmlwConTarget = New XmlTextWriter(gstrTempSyviTorDir & "\ConMerge.XML", Nothing)

            xmlwConTarget.Formatting = Formatting.Indented
            xmlwConTarget.WriteStartDocument()
            xmlwConTarget.WriteStartElement("ContactData")
            xmlwConTarget.WriteElementString("User", gnsOutlookNamespace.CurrentUser.Name)
            xmlwConTarget.WriteElementString("LastSaved", Now.ToString("s"))

            QLWriteConBrowserLabels(xmlwConTarget)

            xmlwConTarget.WriteStartElement("Contacts")

            intFileCounter = 1
            strCurrentConFile = gstrTempSyviTorDir & "\Con" & intFileCounter & ".XML"

            Do While File.Exists(strCurrentConFile)

                xmldConSource.Load(strCurrentConFile)
                xmlnrNodeReaderSource = New XmlNodeReader(xmldConSource)

                Do While xmlnrNodeReaderSource.Read()

                    If xmlnrNodeReaderSource.NodeType = XmlNodeType.Element Then

                        ' The container name searched for here matches the one opened above. Only
                        ' the children of each source's Contacts element are copied.
                        If xmlnrNodeReaderSource.Name = "Contacts" Then
                            strInnerXML = xmlnrNodeReaderSource.ReadInnerXml()
                            xmlwConTarget.WriteRaw(strInnerXML)
                        End If

                        If xmlnrNodeReaderSource.Name = "NumberOfItems" Then
                            ' Each NumberOfItems text is added to the running total. Non-numeric
                            ' text throws and is handled in the Catch.
                            intNumberOfItems = intNumberOfItems + xmlnrNodeReaderSource.ReadElementString()
                        End If

                    End If

                Loop

                xmlnrNodeReaderSource.Close()

                intFileCounter += 1
                strCurrentConFile = gstrTempSyviTorDir & "\Con" & intFileCounter & ".XML"

            Loop

            ' This closes Contacts, so the summed count follows the contact items as a sibling.
            xmlwConTarget.WriteEndElement()
            xmlwConTarget.WriteElementString("NumberOfItems", intNumberOfItems)
            xmlwConTarget.WriteEndElement()
            xmlwConTarget.WriteEndDocument()
            xmlwConTarget.Flush()
            xmlwConTarget.Close()

        Catch

            QLErrMsg()
            ' The writer is Nothing if its constructor failed. Otherwise the partial file is
            ' closed where it stands.
            If Not xmlwConTarget Is Nothing Then
                xmlwConTarget.Flush()
                xmlwConTarget.Close()
            End If
            blnResult = False

        End Try

        QLTraceExit()
        Return blnResult

    End Function


    ''' <summary>
    ''' Writes one element per contact field label from the global strings. Errors are reported and
    ''' not passed back to the caller.
    ''' </summary>
    Public Sub QLWriteConBrowserLabels(ByVal xmlwTargetFile As XmlTextWriter)

        QLTraceEnter("QLWriteConBrowserLabels")

        Try
            xmlwTargetFile.WriteStartElement("Translations")
            xmlwTargetFile.WriteElementString("FullNameString", gstrFullNameString)
            xmlwTargetFile.WriteElementString("BusinessTelephoneNumberString", gstrBusinessPhoneNumString)
            xmlwTargetFile.WriteElementString("EmailAddressString", gstrEmailAddressString)
            xmlwTargetFile.WriteElementString("MobileTelephoneNumberString", gstrMobilePhoneNumString)
            xmlwTargetFile.WriteElementString("PagerNumberString", gstrPagerNumString)
            xmlwTargetFile.WriteElementString("HomeTelephoneNumberString", gstrHomePhoneNumString)
            xmlwTargetFile.WriteElementString("CompanyNameString", gstrCompanyNameString)
            xmlwTargetFile.WriteElementString("BusinessAddressString", gstrBusinessAddressString)
            xmlwTargetFile.WriteElementString("BusinessFaxNumberString", gstrBusinessFaxNumString)
            xmlwTargetFile.WriteElementString("HomeAddressString", gstrHomeAddressString)
            xmlwTargetFile.WriteElementString("HomeFaxNumberString", gstrHomeFaxNumString)
            xmlwTargetFile.WriteEndElement()

        Catch

            QLErrMsg()

        End Try

        QLTraceExit()

    End Sub

    ''' <summary>
    ''' Follows the same steps as the calendar merge for Tsk1.XML, Tsk2.XML and so on, producing
    ''' TskMerge.XML under a TaskData root. Numbering must run from 1 without gaps.
    ''' </summary>
    Public Function QLMergeTasksXML() As Boolean

        Dim blnResult As Boolean
        Dim intFileCounter As Integer
        Dim intNumberOfItems As Integer
        Dim xmlnrNodeReaderSource As XmlNodeReader

        Dim xmldTskSource As Xml.XmlDocument
        Dim xmlwTskTarget As XmlTextWriter
        Dim strCurrentTskFile As String
        Dim strInnerXML As String

        blnResult = True
        intNumberOfItems = 0
        xmldTskSource = New XmlDocument
        xmlnrNodeReaderSource = Nothing
        xmlwTskTarget = Nothing
        QLTraceEnter("QLMergeTasksXML")

        Try

            ' Any TskMerge.XML from an earlier run is overwritten.
            xmlwTskTarget = New XmlTextWriter(gstrTempSyviTorDir & "\TskMerge.XML", Nothing)

            xmlwTskTarget.Formatting = Formatting.Indented
            xmlwTskTarget.WriteStartDocument()
            xmlwTskTarget.WriteStartElement("TaskData")
            xmlwTskTarget.WriteElementString("User", gnsOutlookNamespace.CurrentUser.Name)
            xmlwTskTarget.WriteElementString("LastSaved", Now.ToString("s"))

            QLWriteTskBrowserLabels(xmlwTskTarget)

            xmlwTskTarget.WriteStartElement("Tasks")

            intFileCounter = 1
            strCurrentTskFile = gstrTempSyviTorDir & "\Tsk" & intFileCounter & ".XML"

            Do While File.Exists(strCurrentTskFile)

                xmldTskSource.Load(strCurrentTskFile)
                xmlnrNodeReaderSource = New XmlNodeReader(xmldTskSource)

                Do While xmlnrNodeReaderSource.Read()

                    If xmlnrNodeReaderSource.NodeType = XmlNodeType.Element Then

                        ' Only the children of each source's Tasks element are copied, so all
                        ' tasks end up under the single Tasks element opened above.
                        If xmlnrNodeReaderSource.Name = "Tasks" Then
                            strInnerXML = xmlnrNodeReaderSource.ReadInnerXml()
                            xmlwTskTarget.WriteRaw(strInnerXML)
                        End If

                        If xmlnrNodeReaderSource.Name = "NumberOfItems" Then
                            ' Each NumberOfItems text is added to the running total. Non-numeric
                            ' text throws and is handled in the Catch.
                            intNumberOfItems = intNumberOfItems + xmlnrNodeReaderSource.ReadElementString()
                        End If

                    End If

                Loop

                xmlnrNodeReaderSource.Close()

                intFileCounter += 1
                strCurrentTskFile = gstrTempSyviTorDir & "\Tsk" & intFileCounter & ".XML"

            Loop

            ' This closes Tasks before the total count is written as its sibling.
            xmlwTskTarget.WriteEndElement()
            xmlwTskTarget.WriteElementString("NumberOfItems", intNumberOfItems)
            xmlwTskTarget.WriteEndElement()
            xmlwTskTarget.WriteEndDocument()
            xmlwTskTarget.Flush()
            xmlwTskTarget.Close()

        Catch

            QLErrMsg()
            ' The writer is Nothing if its constructor failed. Otherwise the partial file is
            ' closed where it stands.
            If Not xmlwTskTarget Is Nothing Then
                xmlwTskTarget.Flush()
                xmlwTskTarget.Close()
            End If
            blnResult = False

        End Try

        QLTraceExit()
        Return blnResult

    End Function

    ''' <summary>
    ''' Writes the task labels. The subject and body elements use the same global strings as the
    ''' calendar labels, so changing either global changes both outputs.
    ''' </summary>
    Public Sub QLWriteTskBrowserLabels(ByVal xmlwTargetFile As XmlTextWriter)

        QLTraceEnter("QLWriteTskBrowserLabels")

        Try
            xmlwTargetFile.WriteStartElement("Translations")
            xmlwTargetFile.WriteElementString("SubjectString", gstrSubjectString)
            xmlwTargetFile.WriteElementString("DueDateString", gstrDueDateString)
            xmlwTargetFile.WriteElementString("StatusString", gstrStatusString)
            xmlwTargetFile.WriteElementString("PriorityString", gstrPriorityString)
            xmlwTargetFile.WriteElementString("BodyString", gstrBodyString)
            xmlwTargetFile.WriteEndElement()

        Catch

            QLErrMsg()

        End Try

        QLTraceExit()

    End Sub

End Module
