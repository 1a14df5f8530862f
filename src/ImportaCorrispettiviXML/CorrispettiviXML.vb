' Classes of the daily takings file (COR10 layout) for XmlSerializer: only the members basImportatore
' reads. The serializer skips the elements and attributes that have no member here.
Imports System.Xml.Schema
Imports System.Xml.Serialization

''' <summary>
''' Root element DatiCorrispettivi, in the agency's namespace; the child elements carry no namespace.
''' </summary>
<XmlType([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/corrispettivi/dati/v1.0"),
 XmlRoot("DatiCorrispettivi", [Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/corrispettivi/dati/v1.0", IsNullable:=False)>
Public Class DatiCorrispettiviType
    <XmlElement(Form:=XmlSchemaForm.Unqualified)>
    Public DataOraRilevazione As DateTime
    ''' <summary>
    ''' The DatiRT block: the summaries per rate or nature and the day's totals.
    ''' </summary>
    <XmlElement("DatiRT", Form:=XmlSchemaForm.Unqualified)>
    Public Item As ElencoCorrispettiviType
End Class

<XmlType([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/corrispettivi/dati/v1.0")>
Public Class ElencoCorrispettiviType
    <XmlElement("Riepilogo", Form:=XmlSchemaForm.Unqualified)>
    Public Riepilogo As DatiRegistratoriTelematiciType()
    <XmlElement(Form:=XmlSchemaForm.Unqualified)>
    Public Totali As TotaliType
End Class

''' <summary>
''' One Riepilogo: Item is an IVAType (rate and tax) or a NaturaType (a nature code).
''' </summary>
<XmlType([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/corrispettivi/dati/v1.0")>
Public Class DatiRegistratoriTelematiciType
    <XmlElement("IVA", GetType(IVAType), Form:=XmlSchemaForm.Unqualified),
     XmlElement("Natura", GetType(NaturaType), Form:=XmlSchemaForm.Unqualified)>
    Public Item As Object
    <XmlElement(Form:=XmlSchemaForm.Unqualified)>
    Public Ammontare As Decimal
    <XmlElement(Form:=XmlSchemaForm.Unqualified)>
    Public RifNormativo As String
    <XmlElement(Form:=XmlSchemaForm.Unqualified)>
    Public TotaleAmmontareResi As Decimal
    <XmlElement(Form:=XmlSchemaForm.Unqualified)>
    Public TotaleAmmontareAnnulli As Decimal
End Class

<XmlType([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/corrispettivi/dati/v1.0")>
Public Class IVAType
    <XmlElement(Form:=XmlSchemaForm.Unqualified)>
    Public AliquotaIVA As Decimal
    <XmlElement(Form:=XmlSchemaForm.Unqualified)>
    Public Imposta As Decimal
End Class

<XmlType([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/corrispettivi/dati/v1.0")>
Public Enum NaturaType
    N1
    N2
    N3
    N4
    N5
    N6
End Enum

<XmlType([Namespace]:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/corrispettivi/dati/v1.0")>
Public Class TotaliType
    <XmlElement(Form:=XmlSchemaForm.Unqualified)>
    Public PagatoContanti As Decimal
    <XmlElement(Form:=XmlSchemaForm.Unqualified)>
    Public PagatoElettronico As Decimal
End Class
