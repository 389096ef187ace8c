Imports System.Xml
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace eg
''' <summary>
''' Holds a program's settings in one in-memory XML document whose root holds either flat key
''' elements or named branches of records, each record identified by a child element whose name
''' comes from StringDecoder. Writes go through a gate: they take effect only once isInitialising is
''' False or WriteWhileInitializing is True, and effective writes mark dataChanged. Loading and
''' saving move the whole document to and from a file and remember its name; saving with no name
''' picks a numbered file under My Documents or asks the user. EncryptString and DecryptString turn
''' strings into Base64 ciphertext and back, using an AES key derived from data about this machine.
''' </summary>
Public Class SetupClass
    ''' <summary>
    ''' The document always has a root element, because both constructors and a failed load fall
    ''' back to an empty root. Every lookup through DocumentElement relies on that root.
    ''' </summary>
    Private docXML As New XmlDocument
    ''' <summary>
    ''' Cached key material from GetKeyEncryptString. It stays empty until the first call to encrypt
    ''' or decrypt.
    ''' </summary>
    Private fxID As String = String.Empty

    Private writeDuringInit As Boolean = False
    Private dataChnd As Boolean
    ''' <summary>
    ''' Starts True, so no setter writes anything until the caller clears it or turns on
    ''' WriteWhileInitializing.
    ''' </summary>
    Private initialising As Boolean = True
    ''' <summary>
    ''' Empty means there is no target yet, and SaveSetup() then chooses one.
    ''' </summary>
    Private filenametosave As String

    Public Sub New()
        docXML.LoadXml("<root></root>")
        filenametosave = String.Empty
        dataChnd = False
    End Sub

    ''' <summary>
    ''' A missing or malformed file is swallowed: the object starts with an empty root but keeps the
    ''' name, so a later SaveSetup() writes to that file.
    ''' </summary>
    Public Sub New(ByVal filename As String)
        filenametosave = filename
        Try
            docXML.Load(filename)
            dataChnd = False
        Catch ex As Exception
            docXML.LoadXml("<root></root>")
            dataChnd = False
        End Try
    End Sub

    Public Property WriteWhileInitializing() As Boolean
        Get
            Return writeDuringInit
        End Get
        Set(ByVal value As Boolean)
            writeDuringInit = value
        End Set
    End Property

    Public ReadOnly Property dataChanged() As Boolean
        Get
            Return dataChnd
        End Get
    End Property

    Public ReadOnly Property FileName() As String
        Get
            Return filenametosave
        End Get
    End Property

    Public Property isInitialising() As Boolean
        Get
            Return initialising
        End Get
        Set(ByVal value As Boolean)
            initialising = value
        End Set
    End Property

    ''' <summary>
    ''' Sets the text of the first root child named key, appending a new one at the end of the root
    ''' if none exists. key must be a valid XML name, or CreateElement throws.
    ''' </summary>
    Public Sub SetKeyValuePair(ByVal key As String, ByVal value As String)
        If isInitialising = False OrElse WriteWhileInitializing = True Then
            If docXML.DocumentElement(key) Is Nothing = True Then
                Dim element As XmlElement
                element = docXML.CreateElement(key)
                docXML.DocumentElement.AppendChild(element)
            End If
            docXML.DocumentElement(key).InnerText = value
            dataChnd = True
        End If
    End Sub

    Public Sub SetKeyValuePair(ByVal key As String, ByVal value As Integer)
        If isInitialising = False OrElse WriteWhileInitializing = True Then
            SetKeyValuePair(key, value.ToString)
            dataChnd = True
        End If
    End Sub

    Public Sub SetKeyValuePair(ByVal key As String, ByVal value As Boolean)
        If isInitialising = False OrElse WriteWhileInitializing = True Then
            If value = True Then
                ' Booleans are stored as the two strings StringDecoder resolves, so GetKeyValue
                ' later returns one of those strings, not a Boolean.
                SetKeyValuePair(key, StringDecoder.ResolveString(513152454))
            Else
                SetKeyValuePair(key, StringDecoder.ResolveString(512103557))
            End If
            dataChnd = True
        End If
    End Sub

    ''' <summary>
    ''' When key is absent, the given element itself is appended, so it must have been created by
    ''' this document; later lookups find it by its own name, not by key. When key is present, only
    ''' the inner XML is copied, so the existing element's attributes stay as they were.
    ''' </summary>
    Public Sub SetKeyValueXML(ByVal key As String, ByVal xmlelem As XmlElement)
        If isInitialising = False OrElse WriteWhileInitializing = True Then
            If xmlelem Is Nothing Then
                'nothing to be done
            Else
                If docXML.DocumentElement(key) Is Nothing = True Then
                    docXML.DocumentElement.AppendChild(xmlelem)
                Else
                    docXML.DocumentElement(key).InnerXml = xmlelem.InnerXml
                End If
                dataChnd = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the live root, so edits made through it skip the write gate and leave dataChanged
    ''' unset unless SetAsUnsaved is called.
    ''' </summary>
    Public Function GetRootElement() As XmlElement
        Return docXML.DocumentElement
    End Function

    ''' <summary>
    ''' The element returned is the live node, so changing it edits the document directly.
    ''' </summary>
    Public Function GetKeyValueXML(ByVal key As String) As XmlElement
        If docXML.DocumentElement(key) Is Nothing = False Then
            Return docXML.DocumentElement(key)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Scans records under branch in order and returns key's text from the first record whose
    ''' identifier element equals branchKeyValue. A matching record without key does not stop the
    ''' scan, which moves on to later records. A missing branch, record or key all give an empty
    ''' string.
    ''' </summary>
    Public Function GetKeyValue(ByVal key As String, ByVal branch As String, ByVal branchKeyValue As String) As String
        If docXML.DocumentElement(branch) Is Nothing = False Then
            ' The loop variable is typed XmlElement, so a branch must hold only element children;
            ' a text or comment child would fail the conversion.
            For Each subNode As XmlElement In docXML.DocumentElement(branch)
                If subNode(StringDecoder.ResolveString(512103613)) Is Nothing = False Then
                    If subNode(StringDecoder.ResolveString(512103613)).InnerText = branchKeyValue Then
                        If subNode(key) Is Nothing = False Then
                            Return subNode(key).InnerText
                        End If
                    End If
                End If
            Next
        End If

        Return String.Empty
    End Function

    Public Function GetKeyValueDbl(ByVal key As String, ByVal branch As String, ByVal branchKeyValue As String, ByVal defRetValue As Double) As Double
        If docXML.DocumentElement(branch) Is Nothing = False Then
            For Each subNode As XmlElement In docXML.DocumentElement(branch)
                If subNode(StringDecoder.ResolveString(512103613)) Is Nothing = False Then
                    If subNode(StringDecoder.ResolveString(512103613)).InnerText = branchKeyValue Then
                        If subNode(key) Is Nothing = False Then
                            Dim retVal As Double = defRetValue
                            Try
                                ' The text is parsed with the current culture's number format, and
                                ' text that fails to parse falls back to defRetValue.
                                retVal = Convert.ToDouble(subNode(key).InnerText)
                            Catch ex As Exception
                                retVal = defRetValue
                            End Try
                            Return retVal
                        End If
                    End If
                End If
            Next
        End If

        Return defRetValue
    End Function

    Public Function GetKeyValueInt(ByVal key As String, ByVal branch As String, ByVal branchKeyValue As String, ByVal defRetValue As Integer) As Integer
        If docXML.DocumentElement(branch) Is Nothing = False Then
            For Each subNode As XmlElement In docXML.DocumentElement(branch)
                If subNode(StringDecoder.ResolveString(512103613)) Is Nothing = False Then
                    If subNode(StringDecoder.ResolveString(512103613)).InnerText = branchKeyValue Then
                        If subNode(key) Is Nothing = False Then
                            Dim retVal As Integer = defRetValue
                            Try
                                ' Text such as "3.5" or an empty string fails to convert and
                                ' yields defRetValue.
                                retVal = Convert.ToInt32(subNode(key).InnerText)
                            Catch ex As Exception
                                retVal = defRetValue
                            End Try
                            Return retVal
                        End If
                    End If
                End If
            Next
        End If

        Return defRetValue
    End Function

    Public Function GetKeyValueIntMinValue(ByVal key As String, ByVal branch As String, ByVal branchKeyValue As String, ByVal defRetValue As Integer, ByVal minValue As Integer) As Integer
        If docXML.DocumentElement(branch) Is Nothing = False Then
            For Each subNode As XmlElement In docXML.DocumentElement(branch)
                If subNode(StringDecoder.ResolveString(512103613)) Is Nothing = False Then
                    If subNode(StringDecoder.ResolveString(512103613)).InnerText = branchKeyValue Then
                        If subNode(key) Is Nothing = False Then
                            Dim retVal As Integer = defRetValue
                            Try
                                retVal = Convert.ToInt32(subNode(key).InnerText)
                            Catch ex As Exception
                                retVal = defRetValue
                            End Try
                            ' The clamp applies only to a found record. A stored "-3" with
                            ' minValue 0 gives 0, and unparsable text with default 5 and minValue
                            ' 10 gives 10, but a missing record returns defRetValue unclamped.
                            If retVal < minValue Then retVal = minValue

                            Return retVal
                        End If
                    End If
                End If
            Next
        End If

        Return defRetValue
    End Function

    ''' <summary>
    ''' Creates an empty top-level element for branch unless one already exists. An existing branch
    ''' leaves dataChanged as it was.
    ''' </summary>
    Public Sub AddBranch(ByVal branch As String)
        If isInitialising = False OrElse WriteWhileInitializing = True Then
            If branch Is Nothing Or branch = String.Empty Then
                'nothing to be done
            Else
                If docXML.DocumentElement(branch) Is Nothing = True Then
                    Dim element As XmlElement
                    element = docXML.CreateElement(branch)
                    docXML.DocumentElement.AppendChild(element)
                    dataChnd = True
                Else
                    Exit Sub
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends under branch (created if needed) a singlebranch element whose only child is the
    ''' identifier element holding keyvalue. Any existing record with that identifier, whatever its
    ''' element name, ends the call, so identifiers stay unique within a branch.
    ''' </summary>
    Public Sub AddBranchRecord(ByVal branch As String, ByVal singlebranch As String, ByVal keyvalue As String)
        If isInitialising = False OrElse WriteWhileInitializing = True Then
            If branch Is Nothing Or branch = String.Empty Then
                'nothing to be done
            ElseIf singlebranch Is Nothing Or singlebranch = String.Empty Then
                'nothing to be done
            ElseIf keyvalue Is Nothing Or keyvalue = String.Empty Then
                'nothing to be done
            Else
                AddBranch(branch)
                For Each subnode As XmlElement In docXML.DocumentElement(branch)
                    If subnode(StringDecoder.ResolveString(512103613)) Is Nothing = False Then
                        If subnode(StringDecoder.ResolveString(512103613)).InnerText = keyvalue Then
                            'keyvalue already exist.
                            Exit Sub
                        End If
                    End If
                Next

                Dim element As XmlElement
                element = docXML.CreateElement(singlebranch)

                Dim element2 As XmlElement
                element2 = docXML.CreateElement(StringDecoder.ResolveString(512103613))
                element2.InnerText = keyvalue
                element.AppendChild(element2)

                docXML.DocumentElement(branch).AppendChild(element)
                dataChnd = True

            End If
        End If
    End Sub

    Public Sub SetKeyValuePair(ByVal key As String, ByVal value As Boolean, ByVal branch As String, ByVal branchKeyValue As String)
        If isInitialising = False OrElse WriteWhileInitializing = True Then
            If value = True Then
                SetKeyValuePair(key, StringDecoder.ResolveString(513152454), branch, branchKeyValue)
            Else
                SetKeyValuePair(key, StringDecoder.ResolveString(512103557), branch, branchKeyValue)
            End If
            dataChnd = True
        End If
    End Sub

    ''' <summary>
    ''' Unlike the getters, this updates every record whose identifier matches, adding key where it
    ''' is missing. If no record matches, nothing is created and dataChanged is not set here.
    ''' </summary>
    Public Sub SetKeyValuePair(ByVal key As String, ByVal value As String, ByVal branch As String, ByVal branchKeyValue As String)
        If isInitialising = False OrElse WriteWhileInitializing = True Then
            If docXML.DocumentElement(branch) Is Nothing = False Then
                For Each subNode As XmlElement In docXML.DocumentElement(branch)
                    If subNode(StringDecoder.ResolveString(512103613)) Is Nothing = False Then
                        If subNode(StringDecoder.ResolveString(512103613)).InnerText = branchKeyValue Then
                            If subNode(key) Is Nothing = True Then
                                Dim element As XmlElement
                                element = docXML.CreateElement(key)
                                subNode.AppendChild(element)
                            End If
                            subNode(key).InnerText = value
                            dataChnd = True
                        End If
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when any record under branch has an identifier equal to key. Here key is
    ''' compared with identifier text, not with element names.
    ''' </summary>
    Public Function CheckForBranch(ByVal branch As String, ByVal key As String) As Boolean
        If docXML.DocumentElement(branch) Is Nothing = False Then
            For Each subNode As XmlElement In docXML.DocumentElement(branch)
                If subNode(StringDecoder.ResolveString(512103613)) Is Nothing = False Then
                    If subNode(StringDecoder.ResolveString(512103613)).InnerText = key Then
                        Return True
                    End If
                End If
            Next
        End If

        Return False
    End Function

    ''' <summary>
    ''' Reads only direct children of the root, so passing a branch name returns the joined text of
    ''' all its records.
    ''' </summary>
    Public Function GetKeyValue(ByVal key As String) As String
        'a lot simpler than working with branches.
        If docXML.DocumentElement(key) Is Nothing = False Then
            Return docXML.DocumentElement(key).InnerText
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' Resolution order is the stored filename, then the next free numbered file under My
    ''' Documents, then a save dialog. Returns False if the dialog is cancelled or the write fails.
    ''' </summary>
    Public Function SaveSetup() As Boolean
        If filenametosave = String.Empty Then
            Dim flag As Boolean = True
            If My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\WatermarkImage") = False Then
                flag = False
                Try
                    My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\WatermarkImage")
                    flag = True
                Catch ex As Exception
                    'something went wrong, ask where to save files
                End Try
            End If

            If flag = True Then
                'mydocuments path exist and can write to it or created it
                Dim count As Integer = 0
                ' For example, with Files0.wim and Files1.wim present, the loop stops at count 2
                ' and picks Files2.wim.
                Dim initialFilename As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\WatermarkImage\Files" & count.ToString & ".wim"
                Do While My.Computer.FileSystem.FileExists(initialFilename)
                    count += 1
                    initialFilename = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\WatermarkImage\Files" & count.ToString & ".wim"
                Loop
                filenametosave = initialFilename
            End If

            ' The name is still empty here only when the folder could not be created.
            If filenametosave = String.Empty Then
                Dim saveDlg As New SaveFileDialog
                If saveDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                    filenametosave = saveDlg.FileName
                Else
                    'do nothing
                End If
            End If

        End If

        If filenametosave <> String.Empty Then
            Return SaveSetup(filenametosave)
        End If

        Return False
    End Function

    ''' <summary>
    ''' Failure leaves an empty root but keeps filename, so a later save writes there. dataChanged
    ''' is cleared in both cases.
    ''' </summary>
    Public Function LoadSetup(ByVal filename As String) As Boolean
        Dim result As Boolean = False
        filenametosave = filename
        Try
            docXML.Load(filename)
            result = True
        Catch ex As Exception
            docXML.LoadXml("<root></root>")
            result = False
        End Try
        dataChnd = False
        Return result
    End Function

    ''' <summary>
    ''' filenametosave and dataChanged change only when the write succeeds.
    ''' </summary>
    Public Function SaveSetup(ByVal filename As String) As Boolean
        Try
            docXML.Save(filename)
            filenametosave = filename
        Catch ex As Exception
            Return False
        End Try
        dataChnd = False
        Return True
    End Function

    ''' <summary>
    ''' Lets callers flag edits made directly on elements obtained from GetRootElement or
    ''' GetKeyValueXML.
    ''' </summary>
    Public Sub SetAsUnsaved()
        dataChnd = True
    End Sub

    ''' <summary>
    ''' Input is ASCII-encoded, so non-ASCII characters become '?'. ECB mode with the default PKCS7
    ''' padding turns a 5-character string into one 16-byte block, which is 24 Base64 characters,
    ''' and equal inputs always give equal output. Any exception returns an empty string.
    ''' </summary>
    Public Function EncryptString(ByVal input As String) As String
        Dim myRijndael As New RijndaelManaged
        Dim myMD5 As New MD5CryptoServiceProvider

        Try
            ' You can use another string as your key too.
            Dim theKey(31) As Byte
            ' The 16-byte MD5 hash is copied to bytes 0-15 and again to bytes 15-30. Byte 15 ends
            ' as hash byte 0 and byte 31 stays zero, and the 32-byte key selects AES-256.
            Dim keyHash() As Byte = myMD5.ComputeHash(System.Text.ASCIIEncoding.ASCII.GetBytes(GetKeyEncryptString))
            Array.Copy(keyHash, 0, theKey, 0, 16)
            Array.Copy(keyHash, 0, theKey, 15, 16)

            myRijndael.Key = theKey
            myRijndael.Mode = CipherMode.ECB

            Dim myEncryptor As ICryptoTransform = myRijndael.CreateEncryptor()
            Dim bytArrInput() As Byte = ASCIIEncoding.ASCII.GetBytes(input)
            Return Convert.ToBase64String(myEncryptor.TransformFinalBlock(bytArrInput, 0, bytArrInput.Length))
        Catch ex As Exception
            'do nothing
        End Try

        Return String.Empty
    End Function

    Public Function DecryptString(ByVal input As String) As String
        Dim myRijndael As New RijndaelManaged
        Dim myMD5 As New MD5CryptoServiceProvider

        Try
            ' You can use another string as your key.
            Dim theKey(31) As Byte
            ' This derivation must match EncryptString byte for byte, or the final block fails its
            ' padding check.
            Dim keyHash() As Byte = myMD5.ComputeHash(System.Text.ASCIIEncoding.ASCII.GetBytes(GetKeyEncryptString))
            Array.Copy(keyHash, 0, theKey, 0, 16)
            Array.Copy(keyHash, 0, theKey, 15, 16)

            myRijndael.Key = theKey
            myRijndael.Mode = CipherMode.ECB

            Dim myDecryptor As ICryptoTransform = myRijndael.CreateDecryptor
            ' Invalid Base64, or text encrypted under a different machine name or drive time, ends
            ' in an exception and an empty result.
            Dim bytArrOutput() As Byte = Convert.FromBase64String(input)
            Dim bytArrResult() As Byte = myDecryptor.TransformFinalBlock(bytArrOutput, 0, bytArrOutput.Length)
            Return ASCIIEncoding.ASCII.GetString(bytArrResult)
        Catch ex As Exception
            'do nothing
        End Try

        Return String.Empty
    End Function

    ''' <summary>
    ''' Returns the creation time of the first listed drive's root folder, formatted with the
    ''' current culture. Despite the name, no processor data is read.
    ''' </summary>
    Private Function GetProcessorID() As String
        'don't want to use one of those licensing things. so using the information here to discourage stealing of this program
        Return IO.DriveInfo.GetDrives()(0).RootDirectory.CreationTime.ToString()
    End Function

    Private Function GetKeyEncryptString() As String
        ' The key string is computed once per instance and cached, so later changes to the machine
        ' name do not affect this object.
        If fxID = String.Empty Then
            fxID = Environment.MachineName + Me.GetProcessorID()
        End If

        Return fxID
    End Function
End Class
End Namespace
