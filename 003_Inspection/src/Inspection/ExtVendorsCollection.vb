' Typed list of ExtVendor built on CollectionBase and serialized as a whole. Save writes it to
' Vendors.xml in the application folder. DeserializeObject rebuilds it from XML text and then runs
' each vendor's Resuscitate. Membership tests and removal go through ExtVendor.Equals, so they
' match vendors by name regardless of case.
Imports System.Collections.Generic
Imports System.Text
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Inspection
''' <summary>
''' Collection class for the Vendor objects.  This class is serialized and deserialized instead of the collection object.
''' </summary>
''' <remarks></remarks>
<ComVisibleAttribute(False)>
Public Class ExtVendorsCollection
    Inherits System.Collections.CollectionBase

    Public Sub New()

    End Sub

    Public Function Add(ByVal Item As ExtVendor) As Integer
        Return (list.Add(Item))
    End Function

    ''' <summary>
    ''' Removes the first vendor whose name matches; CollectionBase throws ArgumentException when
    ''' none does.
    ''' </summary>
    Public Sub Remove(ByRef Item As ExtVendor)
        List.Remove(Item)
    End Sub

    Public Function Contains(ByVal Item As ExtVendor) As Boolean
        Return (list.Contains(Item))
    End Function

    ''' <summary>
    ''' Sorts InnerList by ExtVendor.CompareTo, that is by name, and bypasses the CollectionBase
    ''' change hooks.
    ''' </summary>
    Public Sub Sort()
        InnerList.Sort()
    End Sub

    Default Public Property Item(ByVal key As Integer) As ExtVendor
        Get
            Return CType(List(key), ExtVendor)
        End Get
        Set(ByVal Value As ExtVendor)
            List(key) = Value
        End Set
    End Property

    Friend Sub resuscitate()
        Try
            For Each vendor As ExtVendor In InnerList
                vendor.Resuscitate()
            Next
        Catch ex As Exception

            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Overwrites any existing file because append is False. On error it shows the path and
    ''' message, then rethrows, so it never returns False.
    ''' </summary>
    Public Function Save() As Boolean
        Dim filePath As String = ""
        Try
            filePath = IO.Path.Combine(My.Application.Info.DirectoryPath, "Vendors.xml")
            Dim mySW As New StreamWriter(filePath, False, System.Text.Encoding.Default)
            mySW.Write(Serialize)
            mySW.Close()
            Return True
        Catch ex As Exception
            MsgBox("Error serializing to file: " + filePath +
                " (" + ex.Message + ")" +
                vbNewLine + vbNewLine +
                ex.ToString, MsgBoxStyle.OkOnly, "Serialization Error")
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Uses Me.GetType, so the serializer matches the collection's runtime type.
    ''' </summary>
    Private Function Serialize() As String
        Dim xmlSer As New Xml.Serialization.XmlSerializer(Me.GetType)
        Dim sw As New StringWriter()
        xmlSer.Serialize(sw, Me)
        Return sw.ToString
    End Function

    ''' <summary>
    ''' Invalid XML shows a message and returns Nothing instead of a partial collection.
    ''' </summary>
    Public Shared Function DeserializeObject(ByVal strVendorsCollection As String) As ExtVendorsCollection
        Dim devices As ExtVendorsCollection = Nothing
        Try
            Dim xmlSer As New Xml.Serialization.XmlSerializer(GetType(ExtVendorsCollection))

            Dim sr As New StringReader(strVendorsCollection)
            devices = CType(xmlSer.Deserialize(sr), ExtVendorsCollection)
            sr.Close()
            devices.resuscitate()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        Return devices
    End Function

End Class
End Namespace
