''' <summary>
''' Holds one movie's record for XmlSerializer, which maps it to a movie element; each public field
''' becomes a child element, and each string array becomes a wrapper element holding one item
''' element per entry.
''' </summary>
<Serializable(), Xml.Serialization.XmlRoot("movie")> _
Public Class MovieInfo
    <Xml.Serialization.XmlElement("id")> Public ID As Integer
    ''' <summary>
    ''' For example, two names serialize as a names element containing two name elements.
    ''' </summary>
    <Xml.Serialization.XmlArray("names"), Xml.Serialization.XmlArrayItem("name")> Public Names() As String
    <Xml.Serialization.XmlElement("original")> Public Original As String
    <Xml.Serialization.XmlElement("description")> Public Description As String
    <Xml.Serialization.XmlArrayItem("genre"), Xml.Serialization.XmlArray("genres")> Public Genres() As String
    <Xml.Serialization.XmlElement("country")> Public Country As String
    ''' <summary>
    ''' Like ID, this stays 0 after loading when its element is absent.
    ''' </summary>
    <Xml.Serialization.XmlElement("year")> Public Year As Integer
    <Xml.Serialization.XmlElement("director")> Public Director As String
    <Xml.Serialization.XmlArray("actors"), Xml.Serialization.XmlArrayItem("actor")> Public Actors() As String
    <Xml.Serialization.XmlElement("path")> Public Path As String
    <Xml.Serialization.XmlElement("cover")> Public Cover As String
    ''' <summary>
    ''' These three fields are never written to XML and are empty after loading.
    ''' </summary>
    <Xml.Serialization.XmlIgnore()> Public IMG As Image
    <Xml.Serialization.XmlIgnore()> Public State As Integer
    <Xml.Serialization.XmlIgnore()> Public Tag As Object
End Class
