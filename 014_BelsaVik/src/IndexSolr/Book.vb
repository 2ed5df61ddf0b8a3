' Maps a catalogue record onto a Solr document through SolrNet attributes, so SolrNet can turn
' instances into index documents and query results back into instances. Each property is bound to
' the Solr field named in its attribute rather than to its own name. Fields that hold one value
' are String, and fields that can hold many values are ICollection(Of String), which must line up
' with how the Solr schema defines each field.
Imports SolrNet.Attributes
Namespace IndexSolr
Class Book
    ''' <summary>
    ''' The id value is the Solr unique key, so adding a Book whose id already exists in the index
    ''' replaces the stored document instead of creating a second one.
    ''' </summary>
    <SolrUniqueKey("id")>
    Public Property id As String
    <SolrField("type")>
    Public Property type As String
    <SolrField("title")>
    Public Property title As String
    <SolrField("title_a")>
    Public Property title_a As String
    <SolrField("author")>
    Public Property author As String
    <SolrField("publisher")>
    Public Property publisher As String
    <SolrField("callnumber")>
    Public Property callnumber As String
    <SolrField("mediatype")>
    Public Property mediatype As String
    <SolrField("placepb")>
    Public Property placepb As String
    ''' <summary>
    ''' Publication year is carried as a String, so SolrNet passes it through without any numeric
    ''' conversion, and the schema field must accept that text form.
    ''' </summary>
    <SolrField("pubyear")>
    Public Property pubyear As String
    <SolrField("lang")>
    Public Property lang As String
    ''' <summary>
    ''' Collection-typed properties map to multi-valued Solr fields, and each element in the
    ''' collection becomes one value of that field.
    ''' </summary>
    <SolrField("source")>
    Public Property source As ICollection(Of String)
    <SolrField("isbnissn")>
    Public Property isbnissn As ICollection(Of String)
    <SolrField("isbnissntype")>
    Public Property isbnissntype As ICollection(Of String)
    <SolrField("bibstatus")>
    Public Property bibstatus As String
    <SolrField("titleindex")>
    Public Property titleindex As ICollection(Of String)
    <SolrField("titlealpha")>
    Public Property titlealpha As ICollection(Of String)
    <SolrField("authorindex")>
    Public Property authorindex As ICollection(Of String)
    <SolrField("authoralpha")>
    Public Property authoralpha As ICollection(Of String)
    <SolrField("subjectindex")>
    Public Property subjectindex As ICollection(Of String)
    <SolrField("subjectalpha")>
    Public Property subjectalpha As ICollection(Of String)
    <SolrField("tagsindex")>
    Public Property tagsindex As ICollection(Of String)
    <SolrField("subjectsubdiv")>
    Public Property subjectsubdiv As ICollection(Of String)
    <SolrField("location")>
    Public Property location As ICollection(Of String)
    <SolrField("collection")>
    Public Property collection As ICollection(Of String)
    <SolrField("callnumberindex")>
    Public Property callnumberindex As ICollection(Of String)
    <SolrField("all_text")>
    Public Property all_text As ICollection(Of String)
    <SolrField("dateentered")>
    Public Property dateentered As String
    ''' <summary>
    ''' From here the attribute names differ in case from the property names, for example Region
    ''' versus region, and Solr field names are case-sensitive, so the attribute text is what has to
    ''' match the schema.
    ''' </summary>
    <SolrField("Region")>
    Public Property region As ICollection(Of String)
    <SolrField("Era")>
    Public Property era As ICollection(Of String)
    <SolrField("CallNoLC")>
    Public Property callnolc As ICollection(Of String)
    <SolrField("CallNoDC")>
    Public Property callnodc As ICollection(Of String)
    <SolrField("CallNoNLM")>
    Public Property callnonlm As ICollection(Of String)
    <SolrField("CallNoLocal")>
    Public Property callnolocal As ICollection(Of String)
    <SolrField("Illustrations")>
    Public Property illustrations As ICollection(Of String)
    <SolrField("TargetAudience")>
    Public Property targetaudience As ICollection(Of String)
    <SolrField("FormofItem")>
    Public Property formofitem As ICollection(Of String)
    <SolrField("NatureOfContents")>
    Public Property natureofcontents As ICollection(Of String)
    <SolrField("GovernmentPublication")>
    Public Property governmentpublication As ICollection(Of String)
    <SolrField("ConferencePublication")>
    Public Property conferencepublication As ICollection(Of String)
    <SolrField("Festschrift")>
    Public Property festschrift As ICollection(Of String)
    <SolrField("LiteraryForm")>
    Public Property literaryform As ICollection(Of String)
    <SolrField("Biography")>
    Public Property biography As ICollection(Of String)
    <SolrField("AUTHLINK")>
    Public Property authlink As ICollection(Of String)
    <SolrField("series")>
    Public Property series As ICollection(Of String)
    <SolrField("itemclass")>
    Public Property itemclass As ICollection(Of String)
    <SolrField("shelf")>
    Public Property shelf As ICollection(Of String)
    ''' <summary>
    ''' Like id and the other String properties, this field holds a single value.
    ''' </summary>
    <SolrField("rdsst")>
    Public Property rdsst As String
End Class
End Namespace
