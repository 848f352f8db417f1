' Keeps settings in an XML file as three levels: a tree element, branch elements directly under
' it, and leaf elements under each branch whose inner text is the value. CreateConfigFile writes a
' new file holding only an empty tree root. CreateBranch and CreateLeaf then add missing elements,
' and GetLeafValue and ModifyLeaf read or overwrite a leaf's text. Every call reloads the file
' from disk and each change is saved straight back, so no state is kept between calls.
Option Strict Off
Option Explicit On

Imports System.Xml

''' <summary>
''' XMLConfig module reads and writes values of an XML config file
''' </summary>
Friend Module XMLConfig
    ''' <summary>
    ''' Tree elements are matched at any depth by tag name, but branches and leaves only as direct
    ''' children, with case-sensitive names. The loops do not stop on a match, so if several leaves
    ''' match, the last one in document order is returned.
    ''' </summary>
    Public Function GetLeafValue(ByVal FileName As String, ByVal ExistingTree As String, ByVal ExistingBranch As String, ByVal ExistingLeaf As String, Optional ByVal ValueIfUnfound As String = "NotFound") As String

        Dim objXmlDocument As New XmlDocument
        Dim objXmlNode As XmlNode
        Dim objXmlNodeList As XmlNodeList
        Dim objXmlChildNode As XmlNode
        Dim objXmlChildNodeList As XmlNodeList
        Dim objXmlLeafNode As XmlNode

        Dim blnExistingFound As Boolean = False
        ' Stops the load from resolving external resources, such as DTDs, that the file refers to.
        objXmlDocument.XmlResolver = Nothing
        Try
            objXmlDocument.Load(FileName)
        Catch
            ' A missing or malformed file returns Nothing here, not ValueIfUnfound.
            Exit Function
        End Try
        For Each objXmlNode In objXmlDocument.GetElementsByTagName(ExistingTree)

            objXmlNodeList = objXmlNode.ChildNodes
            For Each objXmlChildNode In objXmlNodeList
                If objXmlChildNode.Name = ExistingBranch Then
                    objXmlChildNodeList = objXmlChildNode.ChildNodes

                    For Each objXmlLeafNode In objXmlChildNodeList

                        If objXmlLeafNode.Name = ExistingLeaf Then
                            GetLeafValue = objXmlLeafNode.InnerText
                            blnExistingFound = True
                        End If
                    Next
                End If

            Next


        Next
        ' A leaf that exists with empty text returns an empty string; only a missing leaf gives
        ' ValueIfUnfound, which defaults to NotFound.
        If Not blnExistingFound Then
            GetLeafValue = ValueIfUnfound
        End If

    End Function
    ''' <summary>
    ''' With no declared return type this returns Object. It returns True when the branch already
    ''' exists under a matching tree, False when it was added or no tree matched, and
    ''' VariantType.Null when loading fails.
    ''' </summary>
    Public Function CreateBranch(ByVal FileName As String, ByVal ExistingTree As String, ByVal BranchToCreate As String)

        Dim objXmlDocument As New XmlDocument
        Dim objXmlNode As XmlNode
        Dim objXmlNodeList As XmlNodeList
        Dim objXmlChildNode As XmlNode

        Dim blnExistingFound As Boolean = False
        objXmlDocument.XmlResolver = Nothing
        Try
            objXmlDocument.Load(FileName)

        Catch
            CreateBranch = VariantType.Null
            Exit Function
        End Try
        Dim objXmlElement As XmlElement
        For Each objXmlNode In objXmlDocument.GetElementsByTagName(ExistingTree)

            objXmlNodeList = objXmlNode.ChildNodes

            For Each objXmlChildNode In objXmlNodeList

                If objXmlChildNode.Name = BranchToCreate Then
                    blnExistingFound = True
                End If
            Next
            If Not blnExistingFound Then
                objXmlElement = objXmlDocument.CreateElement(BranchToCreate)
                objXmlElement.InnerText = ""
                ' The new branch goes under the document's root element rather than under
                ' objXmlNode.
                objXmlDocument.DocumentElement.AppendChild(objXmlElement)
                objXmlDocument.Save(FileName)
            End If
        Next
        objXmlDocument = Nothing
        CreateBranch = blnExistingFound

    End Function
    ''' <summary>
    ''' Returns True if the leaf already existed, False if it was added or nothing matched, and
    ''' VariantType.Null if loading failed.
    ''' </summary>
    Public Function CreateLeaf(ByVal FileName As String, ByVal ExistingTree As String, ByVal ExistingBranch As String, ByVal LeafToCreate As String, ByVal Leafvalue As String)

        Dim objXmlDocument As New XmlDocument
        Dim objXmlNode As XmlNode
        Dim objXmlNodeList As XmlNodeList
        Dim objXmlChildNode As XmlNode
        Dim objXmlChildNodeList As XmlNodeList
        Dim objXmlLeafNode As XmlNode

        Dim blnExistingFound As Boolean = False
        objXmlDocument.XmlResolver = Nothing
        Try
            objXmlDocument.Load(FileName)

        Catch ex As Exception
            CreateLeaf = VariantType.Null
            Exit Function
        End Try
        Dim objXmlElement As XmlElement
        ' The found flag is never reset, so once any branch is seen to hold the leaf, branches
        ' visited later get no new leaf.
        For Each objXmlNode In objXmlDocument.GetElementsByTagName(ExistingTree)

            objXmlNodeList = objXmlNode.ChildNodes

            For Each objXmlChildNode In objXmlNodeList

                If objXmlChildNode.Name = ExistingBranch Then


                    objXmlChildNodeList = objXmlChildNode.ChildNodes
                    For Each objXmlLeafNode In objXmlChildNodeList
                        If objXmlLeafNode.Name = LeafToCreate Then
                            blnExistingFound = True
                        End If
                    Next


                    If Not blnExistingFound Then
                        objXmlElement = objXmlDocument.CreateElement(LeafToCreate)
                        objXmlElement.InnerText = Leafvalue
                        objXmlChildNode.AppendChild(objXmlElement)
                        objXmlDocument.Save(FileName)
                    End If
                End If


            Next
        Next
        objXmlDocument = Nothing
        CreateLeaf = blnExistingFound
    End Function
    ''' <summary>
    ''' Every matching leaf gets the new text, and the file is saved after each one. Returns True if
    ''' any leaf changed, False if none matched, and VariantType.Null on load failure. A missing
    ''' leaf is not created.
    ''' </summary>
    Public Function ModifyLeaf(ByVal FileName As String, ByVal ExistingTree As String, ByVal ExistingBranch As String, ByVal ExistingLeaf As String, ByVal Leafvalue As String)

        Dim objXmlDocument As New XmlDocument
        Dim objXmlNode As XmlNode
        Dim objXmlNodeList As XmlNodeList
        Dim objXmlChildNode As XmlNode
        Dim objXmlChildNodeList As XmlNodeList
        Dim objXmlLeafNode As XmlNode

        Dim blnExistingFound As Boolean = False
        objXmlDocument.XmlResolver = Nothing
        Try
            objXmlDocument.Load(FileName)

        Catch ex As Exception
            ModifyLeaf = VariantType.Null
            Exit Function
        End Try

        For Each objXmlNode In objXmlDocument.GetElementsByTagName(ExistingTree)

            objXmlNodeList = objXmlNode.ChildNodes

            For Each objXmlChildNode In objXmlNodeList
                If objXmlChildNode.Name = ExistingBranch Then
                    objXmlChildNodeList = objXmlChildNode.ChildNodes
                    For Each objXmlLeafNode In objXmlChildNodeList
                        If objXmlLeafNode.Name = ExistingLeaf Then
                            objXmlLeafNode.InnerText = Leafvalue
                            objXmlDocument.Save(FileName)
                            blnExistingFound = True
                        End If
                    Next
                End If

            Next


        Next
        objXmlDocument = Nothing
        ModifyLeaf = blnExistingFound

    End Function
    ''' <summary>
    ''' Overwrites any existing file with an indented document holding only an empty root named
    ''' TreeToCreate. It returns Nothing, and a failure to write throws, because there is no Try
    ''' block.
    ''' </summary>
    Public Function CreateConfigFile(ByVal FileName As String, ByVal TreeToCreate As String)

        Dim objXmlDocument As New XmlDocument
        Dim objXmlElement As XmlElement
        objXmlElement = objXmlDocument.CreateElement(TreeToCreate)
        objXmlElement.InnerText = ""
        objXmlDocument.AppendChild(objXmlElement)

        Dim objXmlWriter As XmlTextWriter
        objXmlWriter = New XmlTextWriter(FileName, Nothing)
        objXmlWriter.Formatting = Formatting.Indented
        objXmlDocument.Save(objXmlWriter)
        objXmlWriter.Close()
        objXmlWriter = Nothing
        objXmlDocument = Nothing
    End Function
End Module
