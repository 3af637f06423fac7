Imports System
Imports System.Data
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Xml


Namespace FenlaBex


Public Class ResourceHelper

   ''' <summary> Write a resource (embedded in the assembly) to a file. </summary>
   ''' <param name="resourceName"> Name of the resource to write. </param>
   ''' <param name="destinationFilePath">  Full path to the file to write. </param>
   Public Shared Function WriteEmbeddedResourceFile(ByVal resourceName As String, ByVal destinationFilePath As String) As Boolean

      Try
         Dim assembly = System.Reflection.Assembly.GetAssembly(GetType(ResourceHelper))
         ' Manifest names carry the assembly name as prefix, e.g. "Reports.a.xml" in assembly
         ' "App" is looked up as "App.Reports.a.xml".
         Using objInput = assembly.GetManifestResourceStream(assembly.GetName().Name & "." & resourceName)

         If objInput Is Nothing Then
            Throw New Exception("Resource """ & resourceName & """ not found in assembly.")
         End If

         ' FileMode.Create overwrites an existing file; CopyStreamContents closes it.
         Dim objOutput = File.Open(destinationFilePath, FileMode.Create)
         CopyStreamContents(objInput, objOutput)
         End Using
         ' Failures surface as exceptions, so this never returns False.
         Return True
      Catch ex As Exception
         Throw
      End Try

   End Function


   Public Shared Sub CopyStreamContents(ByVal objInput As Stream, ByVal objOutput As Stream)

      If (objInput Is Nothing) Then
         Throw New ArgumentNullException("objInput")
      End If

      If (objOutput Is Nothing) Then
         Throw New ArgumentNullException("objOutput")
      End If

      If (Not (objInput.CanRead)) Then
         Throw New ArgumentException("Cannot read objInput stream")
      End If

      If (Not (objOutput.CanWrite)) Then
         Throw New ArgumentException("Cannot write to objOutput stream")
      End If

      Dim bBuffer = New Byte(1023) {}
      Dim nLengthToRead = bBuffer.Length

      Try
         ' A seekable empty input returns at once without writing.
         If (objInput.CanSeek) AndAlso (objInput.Length = 0) Then Return

         While (True)
            ' Each read's returned count becomes the next request size, so chunks never grow back
            ' after a short read; a count of 0 marks the end of the stream.
            nLengthToRead = objInput.Read(bBuffer, 0, nLengthToRead)
            If (nLengthToRead = 0) Then Exit While
            objOutput.Write(bBuffer, 0, nLengthToRead)
         End While
      Catch ex As Exception
         Throw
      Finally
         ' The output stream is flushed and disposed even when copying fails, so callers must not
         ' use it afterwards.
         objOutput.Flush()
         objOutput.Dispose()
      End Try

   End Sub


   Public Shared Function GetEmbeddedResourceContent(ByVal resourceName As String) As String

      Try
         Dim assembly = System.Reflection.Assembly.GetAssembly(GetType(ResourceHelper))
         Using lstrm = assembly.GetManifestResourceStream(assembly.GetName().Name & "." & resourceName)

            If lstrm Is Nothing Then
               Throw New Exception("Resource """ & resourceName & """ not found in assembly.")
            End If

            ' CInt throws an OverflowException for a resource longer than Int32.MaxValue bytes.
            Dim buffer = New Byte(CInt(lstrm.Length) - 1) {}
            lstrm.Position = 0
            lstrm.Read(buffer, 0, CInt(lstrm.Length))
            ' Read as UTF-8 unless a byte order mark names another encoding; the mark is dropped.
            Return New StreamReader(New MemoryStream(buffer), System.Text.Encoding.UTF8, True).ReadToEnd()

         End Using
      Catch ex As Exception
         Throw
      End Try

   End Function

   ''' <summary> Read a resource (or XML file) embedded in the assembly into a Stream. </summary>
   ''' <param name="resourceName"> Name of the resource to read. </param>
   Public Shared Function GetEmbeddedResourceStream(ByVal resourceName As String) As Stream

      Try
         Dim assembly = System.Reflection.Assembly.GetAssembly(GetType(ResourceHelper))
         Dim objStrm = assembly.GetManifestResourceStream(assembly.GetName().Name & "." & resourceName)

         If objStrm Is Nothing Then
            Throw New Exception("Resource """ & resourceName & """ not found in assembly.")
         End If

         ' The caller owns the returned stream and must dispose it.
         Return objStrm
      Catch ex As Exception
         Throw
      End Try

   End Function

   ''' <summary>
   ''' Load XML resource into new DataSet.
   ''' </summary>
   ''' <param name="xmlResourceName">Fully qualified resource name (assembly-namespace-xmlfile.xml).</param>
   ''' <param name="xmlReadMode">XmlReadMode type.</param>
   ''' <returns>DataSet.</returns>
   Public Shared Function GetEmbeddedXmlResourceDataset(
         ByVal xmlResourceName As String,
         Optional ByVal xmlReadMode As XmlReadMode = XmlReadMode.ReadSchema) As DataSet

      Try
         Using XmlStream = GetEmbeddedResourceStream(xmlResourceName)
         Dim resultDs As New DataSet
         Dim readMode = resultDs.ReadXml(XmlStream, xmlReadMode)
         Return resultDs
         End Using
      Catch ex As Exception
         Throw
      End Try

   End Function

   ''' <summary> Returns the full (qualified) resource path of the
   ''' resource by adding the assembly name and the directory name to the
   ''' resource file name. </summary>
   Public Shared Function GetEmbeddedResourcePath(ByVal resourceName As String) As String

      Try
         Return Assembly.GetAssembly(GetType(ResourceHelper)).GetName().Name & "." & resourceName
      Catch ex As Exception
         Throw
      End Try

   End Function

   ''' <summary>
   ''' Get embedded resource as XmlDocument.
   ''' </summary>
   ''' <param name="resourceName">Name of resource, including namespace but not assembly name. E.g. "ZensaNex.MyReports.ExtentsReport.xml" </param>
   ''' <returns>XmlDocument.</returns>
   Public Shared Function XmlDocument(resourceName As String) As XmlDocument

      Dim xmlReportDoc = GetEmbeddedResourceContent(resourceName)
      Dim tr As New XmlTextReader(New StringReader(xmlReportDoc))
      ' With no resolver, DTDs and external entities referenced by the resource are not fetched.
      tr.XmlResolver = Nothing
      Dim xmlDoc As New XmlDocument()
      xmlDoc.Load(tr)
      Return xmlDoc

   End Function

End Class

End Namespace
