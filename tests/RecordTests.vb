Imports System.Xml.Linq
Imports System.Xml.Serialization
Imports fibcharts.com.belvirio.FibCharts
Imports fibcharts.com.belvirio.www.Email

Public Class RecordTests

    ''' <summary>
    ''' Serialises the record, gives the resulting XML back through xml, then deserialises the same
    ''' text, so one call checks both the element layout and the values read back.
    ''' </summary>
    Private Shared Function RoundTrip(Of T)(ByVal record As T, ByRef xml As XDocument) As T
        Dim serializer As New XmlSerializer(GetType(T))
        Using text As New IO.StringWriter()
            serializer.Serialize(text, record)
            xml = XDocument.Parse(text.ToString())
            Using reader As New IO.StringReader(text.ToString())
                Return CType(serializer.Deserialize(reader), T)
            End Using
        End Using
    End Function

    <Fact>
    Public Sub RecordsSerializeAnElementPerPropertyInTheirNamespace()
        Dim xml As XDocument = Nothing
        Dim user As New FibChartsUser With {.HDSN = "h", .PID = "p", .Version = "1.2", .DaysLeft = "30", .DatePurchased = New Date(2026, 3, 4), .Msg = "m"}
        Dim back As FibChartsUser = RoundTrip(user, xml)
        ' Every element of the user record must be in this namespace, not just the root element.
        Dim ns As XNamespace = "http://www.belvirio.com/belvirio/jigarosoftware/FibCharts/"
        ' The elements must follow the property order, one element for each property.
        Assert.Equal({"HDSN", "PID", "Version", "DaysLeft", "DatePurchased", "Msg"}, xml.Root.Elements().Select(Function(e) e.Name.LocalName))
        Assert.All(xml.Root.Elements(), Sub(e) Assert.Equal(ns, e.Name.Namespace))
        Assert.Equal({"h", "p", "1.2", "30", "m"}, {back.HDSN, back.PID, back.Version, back.DaysLeft, back.Msg})
        ' The purchase date is compared on its own because it is a Date, while the array above
        ' compares strings.
        Assert.Equal(user.DatePurchased, back.DatePurchased)

        Dim mail As New EmailInfo With {.Subject = "s", .Sender = "a", .Recipient = "b", .ReplyTo = "c", .Body = "d"}
        Dim mailBack As EmailInfo = RoundTrip(mail, xml)
        ' The email record's elements use a different namespace from the user record's.
        Assert.All(xml.Root.Elements(), Sub(e) Assert.Equal(XNamespace.Get("http://www.belvirio.com/belvirio/jigarosoftware/"), e.Name.Namespace))
        Assert.Equal({"s", "a", "b", "c", "d"}, {mailBack.Subject, mailBack.Sender, mailBack.Recipient, mailBack.ReplyTo, mailBack.Body})
    End Sub

    <Fact>
    Public Sub CompletedArgumentsHandBackSlotZeroOrRethrowTheError()
        Dim user As New FibChartsUser()
        ' Result gives back slot zero of the results array, so "other" in slot one is ignored.
        Assert.Same(user, New NewUserCompletedEventArgs({user, "other"}, Nothing, False, Nothing).Result)
        Assert.Equal("sent", New SendEmailCompletedEventArgs({"sent"}, Nothing, False, Nothing).Result)
        Dim failed As New TimeoutException()
        ' When an error is passed in, reading Result throws a TargetInvocationException with that
        ' error as its InnerException, as AsyncCompletedEventArgs does when its Error is set.
        Dim thrown = Assert.Throws(Of TargetInvocationException)(Function() New NewUserCompletedEventArgs({user}, failed, False, Nothing).Result)
        Assert.Same(failed, thrown.InnerException)
        Assert.Throws(Of TargetInvocationException)(Function() New SendEmailCompletedEventArgs({"x"}, failed, False, Nothing).Result)
    End Sub
End Class
