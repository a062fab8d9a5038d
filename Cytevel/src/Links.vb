''' <summary>
''' Loads link URLs from a Links.xml file in the application's directory into public module fields
''' that other code reads. GetLinksXMLData reads the whole file as text and walks it with an
''' XmlTextReader. Each element whose name it recognizes sets the matching field, and other names
''' are ignored. Any read or parse error is swallowed. Afterwards, the purchase and support links
''' fall back to a configured default if they are still empty.
''' </summary>
Module Links
    Public SupportLink As String
    Public US_PurchaseLink As String
    Public UK_PurchaseLink As String
    Public SAT_Link As String
    Public CloudPro_Link As String
    Public KaraoQ360_Link As String
    Public CytevelSubsSignup_Link As String


    Public Sub GetLinksXMLData()
        Dim product As String = My.Application.Info.Title
        Dim strTextNode As String
        Dim strStartNode As String
        Dim strDepth As String
        Dim strNodeDepth As String
        Dim strXMLText As String

        Dim XMLFileName As String = My.Application.Info.DirectoryPath + "\Links.xml"

        If IO.File.Exists(XMLFileName) Then
            Dim r As Xml.XmlTextReader
            Dim ex As Exception
            Try
                strXMLText = System.IO.File.ReadAllText(XMLFileName)

                r = New Xml.XmlTextReader(strXMLText, Xml.XmlNodeType.Element, Nothing)
                ' Clearing the resolver stops the reader from fetching external DTDs or entities
                ' while parsing.
                r.XmlResolver = Nothing

                ' Begin reading the text.
                Do While (r.Read())
                    strStartNode = r.NodeType
                    strTextNode = r.ReadString
                    strDepth = r.Name
                    strNodeDepth = r.Depth

                    ' Names are matched case-sensitively, and if an element appears more than
                    ' once, its last value wins.
                    Select Case strDepth
                        Case "PurchaseAria_US"
                            US_PurchaseLink = strTextNode.ToString
                        Case "PurchaseAria_UK"
                            UK_PurchaseLink = strTextNode.ToString
                        Case "ALTAVOSupport"
                            SupportLink = strTextNode.ToString
                        Case "SAT"
                            SAT_Link = strTextNode.ToString
                        Case "CloudPro"
                            CloudPro_Link = strTextNode.ToString
                        Case "KaraoQ360"
                            KaraoQ360_Link = strTextNode.ToString
                        Case "CytevelSubsSignup"
                            CytevelSubsSignup_Link = strTextNode.ToString
                        Case "xml"
                    End Select

                Loop

            Catch ex
            End Try

        End If
        'end if to see if xml file exists
        'incase reading xml failed. set defaults
        If US_PurchaseLink = "" Then US_PurchaseLink = My.Settings.DefaultLinkURL
        ' In VB, comparing with "" is also true for Nothing, so fields never set get the default
        ' too; the other four links have no fallback.
        If UK_PurchaseLink = "" Then UK_PurchaseLink = My.Settings.DefaultLinkURL
        If SupportLink = "" Then SupportLink = My.Settings.DefaultLinkURL
    End Sub
End Module
