' Keeps the scanning rules in a shared dictionary keyed by rule name and persists them as
' ScanningRules.xml beside the running assembly. Load clears the dictionary in place and refills
' it from the file, so a failing load leaves it empty or partly filled. Save overwrites the file
' with the given rules and then calls Load, so LoadedList is rebuilt from what was just written.
Imports System.Xml
Imports System.IO
Imports System.Reflection

Namespace Classes
    Public Class ScanningRules
        Private Shared m_scanningRulesXML As XmlDocument
        Private Shared m_scanRuleList As IDictionary(Of String, ScanRule) = New Dictionary(Of String, ScanRule)

        ''' <summary>
        ''' Returns the live dictionary rather than a copy; because Load clears and refills the same
        ''' instance, a reference held by a caller stays current.
        ''' </summary>
        Public Shared ReadOnly Property LoadedList As IDictionary(Of String, ScanRule)
            Get
                Return m_scanRuleList
            End Get
        End Property

        Public Shared Sub Load()
            m_scanRuleList.Clear()
            m_scanningRulesXML = New XmlDocument
            ' With no resolver, external resources such as DTDs referenced by the file are not
            ' fetched.
            m_scanningRulesXML.XmlResolver = Nothing
            m_scanningRulesXML.Load(GetSettingsLocation)

            Dim rules As XmlNodeList = m_scanningRulesXML.SelectNodes("ScanningRules/Rule")
            For Each rule As XmlNode In rules
                Dim ruleName As String = GetNodeAttribute(rule, "name")
                Dim scanPhrases As String = GetNodeValue(rule, "ScanPhrases")
                Dim [exception] As String = GetNodeValue(rule, "Exception")
                Dim destinationSubFolder As String = GetNodeValue(rule, "DestinationSubFolder")
                Dim customFileNamePattern As String = GetNodeValue(rule, "CustomFileNamePattern")

                ' add the rule to the scan rule list
                Dim currentScanRule As New ScanRule(ruleName, scanPhrases, [exception], destinationSubFolder, customFileNamePattern)
                ' Add throws ArgumentException on a repeated key, so two rules with the same name,
                ' or two without a name attribute (both ""), stop the load with only the earlier
                ' rules present.
                m_scanRuleList.Add(ruleName, currentScanRule)
            Next
        End Sub

        Public Shared Sub Save(ByVal scanRuleList As IDictionary(Of String, ScanRule))
            ' A Nothing encoding makes the writer emit UTF-8; the existing file is overwritten.
            Dim xmlWriter As New XmlTextWriter(GetSettingsLocation, Nothing)
            xmlWriter.Formatting = Formatting.Indented

            ' write the xml header
            xmlWriter.WriteStartDocument()
            xmlWriter.WriteStartElement("ScanningRules")

            ' write each rule to the xml file
            For Each rule As ScanRule In scanRuleList.Values
                xmlWriter.WriteStartElement("Rule")
                xmlWriter.WriteAttributeString("name", rule.Name)
                ' Uses this class's joiner, which keeps empty phrases, so {"Show", ""} is saved as
                ' "Show," and splits back to the same two entries.
                xmlWriter.WriteElementString("ScanPhrases", ImplodeScanPhrases(rule.ScanPhrases))
                xmlWriter.WriteElementString("Exception", rule.[Exception])
                xmlWriter.WriteElementString("DestinationSubFolder", rule.DestinationSubFolder)
                xmlWriter.WriteElementString("CustomFileNamePattern", rule.CustomFileNamePattern)
                xmlWriter.WriteEndElement()
            Next

            xmlWriter.WriteEndElement()
            xmlWriter.WriteEndDocument()
            ' Closing flushes and releases the file before Load reads it again.
            xmlWriter.Close()

            ' reload the settings
            Load()
        End Sub

        Private Shared Function GetSettingsLocation() As String
            ' Path.Combine adds no second backslash after a root folder such as "C:\", and keeps the
            ' leading "\\" of a network path.
            Return Path.Combine(Path.GetDirectoryName(Assembly.GetExecutingAssembly.Location), "ScanningRules.xml")
        End Function

        ''' <summary>
        ''' A missing attribute makes the indexer return Nothing, whose InnerText access throws; any
        ''' such failure yields an empty string.
        ''' </summary>
        Private Shared Function GetNodeAttribute(ByVal ruleNode As XmlNode, ByVal attributeName As String) As String
            Try
                Return ruleNode.Attributes(attributeName).InnerText
            Catch ex As Exception
                Return String.Empty
            End Try
        End Function

        ''' <summary>
        ''' SelectSingleNode returns Nothing for a missing child element, which likewise ends in an
        ''' empty string.
        ''' </summary>
        Private Shared Function GetNodeValue(ByVal ruleNode As XmlNode, ByVal nodeName As String) As String
            Try
                Return ruleNode.SelectSingleNode(nodeName).InnerText
            Catch ex As Exception
                Return String.Empty
            End Try
        End Function

        Private Shared Function ImplodeScanPhrases(ByVal scanPhrases As String()) As String
            Dim arrayAsString As String = String.Empty
            For Each phrase As String In scanPhrases
                If String.IsNullOrEmpty(arrayAsString) Then
                    arrayAsString = phrase
                Else
                    arrayAsString = arrayAsString & "," & phrase
                End If
            Next

            Return arrayAsString
        End Function
    End Class
End Namespace
