Imports System.Xml.Serialization

Namespace Inspection.FirstArticleDataLoader

    ''' <summary>
    ''' Entities named in BaseEntity's XmlInclude list. No report member holds them; they carry the
    ''' Uid and Links of BaseEntity and are written under its root with xsi:type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
     System.SerializableAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public")>
    Public Class Part
        Inherits BaseEntity
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
     System.SerializableAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public")>
    Public Class Revision
        Inherits BaseEntity
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
     System.SerializableAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public")>
    Public Class DocumentType
        Inherits BaseEntity
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
     System.SerializableAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public")>
    Public Class Characteristic
        Inherits BaseEntity
    End Class

    ''' <summary>
    ''' Result of an attribute (pass or fail) check. IsPass has no value until the check is done
    ''' and is then written as nil.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
     System.SerializableAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public")>
    Public Class AttributeMeasurement
        Inherits CharacteristicResult

        <XmlElement(IsNullable:=True)>
        Public Property IsPass() As Boolean?

    End Class

    ''' <summary>
    ''' Results of location and indicator measurements. They carry the fields every
    ''' CharacteristicResult has.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
     System.SerializableAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public")>
    Public Class LocationMeasurement
        Inherits CharacteristicResult
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
     System.SerializableAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public")>
    Public Class IndicatorMeasurement
        Inherits CharacteristicResult
    End Class

End Namespace
