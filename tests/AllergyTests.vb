''' <summary>
''' Checks the allergy box on the detail page as a signed-in nurse: three allergies are counted and
''' listed, and a patient with none gets no box.
''' </summary>
Public Class AllergyTests
    <Fact>
    Public Sub DrugAndOtherAllergies_AreCountedAndListed()
        Dim box As String = Browser.Element(Browser.SignedIn(Browser.PageUrl("P001", "IP001"), "NURSE1").Html, "DivAlergy")
        Assert.Contains("Allergies ( 3 Nos. )", box)
        ' The regex requires the three numbered rows in this order.
        Assert.Matches("1\.</td><td[^>]*>Paracetamol \(Crocin 500\) </td>.*2\.</td><td[^>]*>Penicillin</td>.*3\.</td><td[^>]*>Food \(Peanuts\) </td>", box)
    End Sub

    <Fact>
    Public Sub PatientWithoutAllergies_HasNoAllergyBox()
        Assert.Null(Browser.Element(Browser.SignedIn(Browser.PageUrl("P002", "IP002"), "NURSE1").Html, "DivAlergy"))
    End Sub
End Class
