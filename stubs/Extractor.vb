' Stand-in for the 20-20 design program's design extractor (Extractor.clsDesignExtractor). The
' active design is the quote XML file that the ACTIVE_DESIGN setting (environment variable)
' names; ExtractFromActiveDoc serves one catalog's features (door, hinge, drawer, knobs) and then
' its items, in the form the order form reads them.
Imports System.Xml

Namespace Global.Extractor

    Public Class clsItemInfo
        Public Cabcode As String, Manufcode As String, UserCode As String, Description As String
        Public Price1 As Double, Qty As Integer, Hinge As String = " ", Note As String = ""
        Public SectionName As String = "", Width As String = "0"""
        Public IsAttachment As Boolean, IsModif As Boolean
        Public CustomVar(1) As String
    End Class

    Public Class clsDesignExtractor
        Private ReadOnly colItems As New List(Of clsItemInfo)

        ''' <summary>
        ''' Reads the features and items of catalog sCat; CustomVar(1) holds design variable iVar.
        ''' </summary>
        Public Sub ExtractFromActiveDoc(ByVal sCat As String, ByVal iVar As Integer)
            Dim xDesign As New XmlDocument
            Dim oItem As clsItemInfo

            colItems.Clear()
            xDesign.Load(Environ("ACTIVE_DESIGN"))
            For Each xCatalog As XmlNode In xDesign.SelectNodes("/Project/Design/Catalog[Identification/ShortName='" & sCat & "']")
                For Each xFeature As XmlNode In xCatalog.SelectNodes("FeatureSet/Feature")
                    oItem = New clsItemInfo With {.Cabcode = Value(xFeature, "Code"), .Manufcode = Value(xFeature, "Option/Code"),
                                                  .UserCode = Value(xFeature, "Option/Code"), .Description = Value(xFeature, "Option/Description"), .Qty = 1}
                    colItems.Add(oItem)
                Next
                For Each xItem As XmlNode In xCatalog.SelectNodes("Item")
                    oItem = New clsItemInfo With {.Cabcode = Value(xItem, "Class") & "0000", .Manufcode = Value(xItem, "ManufCode"),
                                                  .UserCode = Value(xItem, "ManufCode"), .Description = Value(xItem, "Description"),
                                                  .Price1 = Val(Value(xItem, "Var[@ID=815]/Value")), .Qty = Val(Value(xItem, "Quantity")),
                                                  .Note = Value(xItem, "Note"), .SectionName = Value(xItem, "Var[@ID=-40]/Value"),
                                                  .IsAttachment = Value(xItem, "Instance") = "Attachement", .IsModif = Value(xItem, "IsCustom") = "1",
                                                  .Width = Inches(Value(xItem, "Var[@ID=0]/Value"))}
                    oItem.Hinge = Left(Value(xItem, "Hinge") & " ", 1)
                    If oItem.Hinge = "N" Then oItem.Hinge = " "
                    oItem.CustomVar(1) = Value(xItem, "Var[@ID=" & iVar & "]/Value")
                    colItems.Add(oItem)
                Next
            Next
        End Sub

        ''' <summary>
        ''' Items count from 1; past the last item there is Nothing.
        ''' </summary>
        Public Function GetItemInfoByIndex(ByVal iIndex As Integer) As clsItemInfo
            If iIndex > colItems.Count Then Return Nothing
            Return colItems(iIndex - 1)
        End Function

        Private Function Value(ByVal xNode As XmlNode, ByVal sPath As String) As String
            Dim xValue As XmlNode = xNode.SelectSingleNode(sPath)
            Return If(xValue Is Nothing, "", xValue.InnerText)
        End Function

        ''' <summary>
        ''' A width in mm ("609.6 mm") as inches text to the nearest 1/16: 24" or 1 3/4".
        ''' </summary>
        Private Function Inches(ByVal sMM As String) As String
            Dim iSixteenths As Integer = CInt(Val(sMM) / 25.4 * 16)
            Dim iNumerator As Integer = iSixteenths Mod 16
            Dim iDenominator As Integer = 16

            Do While iNumerator > 0 And iNumerator Mod 2 = 0
                iNumerator = iNumerator \ 2
                iDenominator = iDenominator \ 2
            Loop
            Return CStr(iSixteenths \ 16) & IIf(iNumerator = 0, "", " " & iNumerator & "/" & iDenominator) & """"
        End Function
    End Class

End Namespace
