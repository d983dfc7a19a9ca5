Imports System.Runtime.Serialization

Namespace ZalveNo
    ''' <summary>
    ''' One row of the virtual e-mail list: image index, row name and the 24 column texts, plus
    ''' Subitem24 (sent mark), Subitem25 and the validation log. Written to and read from a
    ''' project file (EmailsListview.xml) by the data contract serializer.
    ''' </summary>
    <DataContract(Namespace:="Z")>
    Public Class ListEmailsCacheV2Structure
        <DataMember()> Public ImageIndex As Integer
        <DataMember()> Public Name As String
        <DataMember()> Public Subitem0 As String
        <DataMember()> Public Subitem1 As String
        <DataMember()> Public Subitem2 As String
        <DataMember()> Public Subitem3 As String
        <DataMember()> Public Subitem4 As String
        <DataMember()> Public Subitem5 As String
        <DataMember()> Public Subitem6 As String
        <DataMember()> Public Subitem7 As String
        <DataMember()> Public Subitem8 As String
        <DataMember()> Public Subitem9 As String
        <DataMember()> Public Subitem10 As String
        <DataMember()> Public Subitem11 As String
        <DataMember()> Public Subitem12 As String
        <DataMember()> Public Subitem13 As String
        <DataMember()> Public Subitem14 As String
        <DataMember()> Public Subitem15 As String
        <DataMember()> Public Subitem16 As String
        <DataMember()> Public Subitem17 As String
        <DataMember()> Public Subitem18 As String
        <DataMember()> Public Subitem19 As String
        <DataMember()> Public Subitem20 As String
        <DataMember()> Public Subitem21 As String
        <DataMember()> Public Subitem22 As String
        <DataMember()> Public Subitem23 As String
        <DataMember()> Public Subitem24 As String
        <DataMember()> Public Subitem25 As String
        <DataMember()> Public ValidationLog As String

        Public Sub New(ByVal sImageIndex As Integer, ByVal sName As String, ByVal s0 As String, ByVal s1 As String, ByVal s2 As String, ByVal s3 As String, ByVal s4 As String, ByVal s5 As String, ByVal s6 As String, ByVal s7 As String, ByVal s8 As String, ByVal s9 As String, ByVal s10 As String, ByVal s11 As String, ByVal s12 As String, ByVal s13 As String, ByVal s14 As String, ByVal s15 As String, ByVal s16 As String, ByVal s17 As String, ByVal s18 As String, ByVal s19 As String, ByVal s20 As String, ByVal s21 As String, ByVal s22 As String, ByVal s23 As String)
            ImageIndex = sImageIndex
            Name = sName
            Subitem0 = s0
            Subitem1 = s1
            Subitem2 = s2
            Subitem3 = s3
            Subitem4 = s4
            Subitem5 = s5
            Subitem6 = s6
            Subitem7 = s7
            Subitem8 = s8
            Subitem9 = s9
            Subitem10 = s10
            Subitem11 = s11
            Subitem12 = s12
            Subitem13 = s13
            Subitem14 = s14
            Subitem15 = s15
            Subitem16 = s16
            Subitem17 = s17
            Subitem18 = s18
            Subitem19 = s19
            Subitem20 = s20
            Subitem21 = s21
            Subitem22 = s22
            Subitem23 = s23
            Subitem24 = ""
            Subitem25 = ""
            ValidationLog = ""
        End Sub
    End Class

    ''' <summary>
    ''' One row of the virtual queue list: image index, row name (the queue GUID) and the 7 column
    ''' texts. Stored in a project file as QueueListview.xml.
    ''' </summary>
    <DataContract(Namespace:="Z")>
    Public Class ListQueueCacheV2Structure
        <DataMember()> Public ImageIndex As Integer
        <DataMember()> Public Name As String
        <DataMember()> Public Subitem0 As String
        <DataMember()> Public Subitem1 As String
        <DataMember()> Public Subitem2 As String
        <DataMember()> Public Subitem3 As String
        <DataMember()> Public Subitem4 As String
        <DataMember()> Public Subitem5 As String
        <DataMember()> Public Subitem6 As String

        Public Sub New(ByVal sImageIndex As Integer, ByVal sName As String, ByVal s0 As String, ByVal s1 As String, ByVal s2 As String, ByVal s3 As String, ByVal s4 As String, ByVal s5 As String, ByVal s6 As String)
            ImageIndex = sImageIndex
            Name = sName
            Subitem0 = s0
            Subitem1 = s1
            Subitem2 = s2
            Subitem3 = s3
            Subitem4 = s4
            Subitem5 = s5
            Subitem6 = s6
        End Sub
    End Class
End Namespace
