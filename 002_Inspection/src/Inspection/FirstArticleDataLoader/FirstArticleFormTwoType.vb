Imports System.Xml.Serialization

Namespace Inspection.FirstArticleDataLoader

    ''' <summary>
    ''' Form two of the report: the materials, special processes, inspections and functional tests.
    ''' Like the report's other members, a Nothing list is written as a nil element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"),
     XmlRoot([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=False)>
    Public Class FirstArticleFormTwoType

        <XmlElement(IsNullable:=True)>
        Public Property Materials() As FirstArticleMaterialCollection

        <XmlElement(IsNullable:=True)>
        Public Property Processes() As FirstArticleProcessCollection

        <XmlElement(IsNullable:=True)>
        Public Property Inspections() As FirstArticleInspectionCollection

        <XmlElement(IsNullable:=True)>
        Public Property FunctionalTests() As FirstArticleFunctionalTestCollection

    End Class

    ''' <summary>
    ''' One material of form two, shaped like FirstArticleProcessType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
     System.SerializableAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"),
     XmlRoot([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=True)>
    Public Class FirstArticleMaterialType
        Inherits FirstArticleFormTwoItemType

        Public Property Material() As String

    End Class

    ''' <summary>
    ''' One inspection of form two, shaped like FirstArticleProcessType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
     System.SerializableAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"),
     XmlRoot([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=True)>
    Public Class FirstArticleInspectionType
        Inherits FirstArticleFormTwoItemType

        Public Property Inspection() As String

    End Class

    ''' <summary>
    ''' Materials of form two with the paging fields of PaginatedType; Items starts empty.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
     System.SerializableAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"),
     XmlRoot([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=True)>
    Public Class FirstArticleMaterialCollection
        Inherits PaginatedType

        Public Property Items() As New List(Of FirstArticleMaterialType)

    End Class

    ''' <summary>
    ''' Inspections of form two with the paging fields of PaginatedType; Items starts empty.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
     System.SerializableAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"),
     XmlRoot([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=True)>
    Public Class FirstArticleInspectionCollection
        Inherits PaginatedType

        Public Property Items() As New List(Of FirstArticleInspectionType)

    End Class

End Namespace
