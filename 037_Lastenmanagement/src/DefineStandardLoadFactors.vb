''' <summary>
''' Fills a LoadBean with one of three fixed sets of load factors and the load origins that use
''' them. Each public method runs the same two steps. First it builds eighteen four-value Single
''' lists keyed 0 to 17 and passes them to setLoadFacs. Then it builds nineteen Origin objects keyed
''' 0 to 18, each tied to one of those lists, and passes them to setOrigins. The origin ids, names,
''' the 1.0F argument and the trailing integers are the same in all three methods; only the third
''' and fourth values of the factor lists differ. The class has no fields, and each call builds new
''' dictionaries.
''' </summary>
Public Class DefineStandardLoadFactors


    ''' <summary>
    ''' Builds the factor set for stress analysis. Every list after key 0 has 1.5F as its third
    ''' value, and key 0 has 0.9F and 1.35F. The fourth value varies by key and drops to 0.0F for
    ''' keys 4 and 12.
    ''' </summary>
    Public Sub set_FactorsForStressAnalysis(ByVal Cur_LBean As LoadBean)

        ' In all three methods each list's first value repeats its own key as a float and its
        ' second is 0.0F. Changing a list's length or order changes what every Origin built below
        ' receives.
        Dim LoadFactorDict As New Dictionary(Of Integer, List(Of Single))
        Dim Origindict As New Dictionary(Of Integer, Origin)

        LoadFactorDict.Add(0, New List(Of Single)(New Single() {0.0F, 0.0F, 0.9F, 1.35F}))
        LoadFactorDict.Add(1, New List(Of Single)(New Single() {1.0F, 0.0F, 1.5F, 0.9F}))
        LoadFactorDict.Add(2, New List(Of Single)(New Single() {2.0F, 0.0F, 1.5F, 0.75F}))
        LoadFactorDict.Add(3, New List(Of Single)(New Single() {3.0F, 0.0F, 1.5F, 1.05F}))
        LoadFactorDict.Add(4, New List(Of Single)(New Single() {4.0F, 0.0F, 1.5F, 0.0F}))
        LoadFactorDict.Add(5, New List(Of Single)(New Single() {5.0F, 0.0F, 1.5F, 1.05F}))
        LoadFactorDict.Add(6, New List(Of Single)(New Single() {6.0F, 0.0F, 1.5F, 1.05F}))
        LoadFactorDict.Add(7, New List(Of Single)(New Single() {7.0F, 0.0F, 1.5F, 1.05F}))
        LoadFactorDict.Add(8, New List(Of Single)(New Single() {8.0F, 0.0F, 1.5F, 1.05F}))
        LoadFactorDict.Add(9, New List(Of Single)(New Single() {9.0F, 0.0F, 1.5F, 1.5F}))
        LoadFactorDict.Add(10, New List(Of Single)(New Single() {10.0F, 0.0F, 1.5F, 1.05F}))
        LoadFactorDict.Add(11, New List(Of Single)(New Single() {11.0F, 0.0F, 1.5F, 1.05F}))
        LoadFactorDict.Add(12, New List(Of Single)(New Single() {12.0F, 0.0F, 1.5F, 0.0F}))
        LoadFactorDict.Add(13, New List(Of Single)(New Single() {13.0F, 0.0F, 1.5F, 1.05F}))
        LoadFactorDict.Add(14, New List(Of Single)(New Single() {14.0F, 0.0F, 1.5F, 1.2F}))
        LoadFactorDict.Add(15, New List(Of Single)(New Single() {15.0F, 0.0F, 1.5F, 1.05F}))
        LoadFactorDict.Add(16, New List(Of Single)(New Single() {16.0F, 0.0F, 1.5F, 1.05F}))
        LoadFactorDict.Add(17, New List(Of Single)(New Single() {17.0F, 0.0F, 1.5F, 1.2F}))

        ' The factor dictionary is handed over before any Origin exists. The Origin calls below
        ' read lists straight from LoadFactorDict, so a missing key would raise
        ' KeyNotFoundException, and a repeated key in Add would raise ArgumentException.
        Cur_LBean.setLoadFacs(LoadFactorDict)

        ' Origin keys run one ahead of factor keys: origin n, for n from 1 to 18, takes
        ' LoadFactorDict(n - 1), so 18 lists cover 19 origins.
        Origindict.Add(0, New Origin(0, "XXX", 1.0F, LoadFactorDict(0), 0))
        ' Origins 0 and 1 are both given the same list object, LoadFactorDict(0), so in this
        ' method both get 0.9F and 1.35F.
        Origindict.Add(1, New Origin(1, "Eigengewicht", 1.0F, LoadFactorDict(0), 1))
        Origindict.Add(2, New Origin(2, "Wind", 1.0F, LoadFactorDict(1), 4))
        Origindict.Add(3, New Origin(3, "Schnee(kurz)", 1.0F, LoadFactorDict(2), 4))
        Origindict.Add(4, New Origin(4, "Schnee(mittel)", 1.0F, LoadFactorDict(3), 3))
        Origindict.Add(5, New Origin(5, "Mannlast", 1.0F, LoadFactorDict(4), 4))
        Origindict.Add(6, New Origin(6, "Nutzlasten_1", 1.0F, LoadFactorDict(5), 3))
        Origindict.Add(7, New Origin(7, "Nutzlasten_2", 1.0F, LoadFactorDict(6), 3))
        Origindict.Add(8, New Origin(8, "Nutzlasten_3", 1.0F, LoadFactorDict(7), 4))
        Origindict.Add(9, New Origin(9, "Nutzlasten_4", 1.0F, LoadFactorDict(8), 3))
        ' Worked case: origin 10 gets LoadFactorDict(9) = {9, 0, 1.5, 1.5}, the only list in this
        ' method whose fourth value reaches 1.5F.
        Origindict.Add(10, New Origin(10, "Nutzlasten_5", 1.0F, LoadFactorDict(9), 2))
        Origindict.Add(11, New Origin(11, "Nutzlasten_6", 1.0F, LoadFactorDict(10), 3))
        Origindict.Add(12, New Origin(12, "Nutzlasten_7", 1.0F, LoadFactorDict(11), 3))
        Origindict.Add(13, New Origin(13, "Nutzlasten_8", 1.0F, LoadFactorDict(12), 4))
        Origindict.Add(14, New Origin(14, "Nutzlasten_9", 1.0F, LoadFactorDict(13), 4))
        Origindict.Add(15, New Origin(15, "Nutzlasten_10", 1.0F, LoadFactorDict(14), 4))
        Origindict.Add(16, New Origin(16, "Nutzlasten_11", 1.0F, LoadFactorDict(15), 4))
        Origindict.Add(17, New Origin(17, "Nutzlasten_12", 1.0F, LoadFactorDict(16), 4))
        ' H-Lasten is the last origin and takes the last list, key 17, whose fourth value here is
        ' 1.2F.
        Origindict.Add(18, New Origin(18, "H-Lasten", 1.0F, LoadFactorDict(17), 4))

        ' Because each call creates its own dictionaries, the bean receives collections that no
        ' other call of this class shares.
        Cur_LBean.setOrigins(Origindict)

    End Sub

    ''' <summary>
    ''' Builds the factor set for the characteristic serviceability case. Keys 1 to 17 have 1.0F as
    ''' their third value. The fourth values are lower than in the stress set; key 1, for example,
    ''' has 0.6F here and 0.9F there.
    ''' </summary>
    Public Sub set_FactorsForServiceAbilityCharacteristicSituation(ByVal Cur_LBean As LoadBean)

        Dim LoadFactorDict As New Dictionary(Of Integer, List(Of Single))
        Dim Origindict As New Dictionary(Of Integer, Origin)

        ' Unlike the other two methods, key 0 here is all zeros, so origins 0 and 1 both receive
        ' {0, 0, 0, 0}.
        LoadFactorDict.Add(0, New List(Of Single)(New Single() {0.0F, 0.0F, 0.0F, 0.0F}))
        LoadFactorDict.Add(1, New List(Of Single)(New Single() {1.0F, 0.0F, 1.0F, 0.6F}))
        LoadFactorDict.Add(2, New List(Of Single)(New Single() {2.0F, 0.0F, 1.0F, 0.5F}))
        LoadFactorDict.Add(3, New List(Of Single)(New Single() {3.0F, 0.0F, 1.0F, 0.7F}))
        LoadFactorDict.Add(4, New List(Of Single)(New Single() {4.0F, 0.0F, 1.0F, 0.0F}))
        LoadFactorDict.Add(5, New List(Of Single)(New Single() {5.0F, 0.0F, 1.0F, 0.7F}))
        LoadFactorDict.Add(6, New List(Of Single)(New Single() {6.0F, 0.0F, 1.0F, 0.7F}))
        LoadFactorDict.Add(7, New List(Of Single)(New Single() {7.0F, 0.0F, 1.0F, 0.7F}))
        LoadFactorDict.Add(8, New List(Of Single)(New Single() {8.0F, 0.0F, 1.0F, 0.7F}))
        ' Among keys 1 to 17, only keys 9 and 14 have a fourth value of 1.0F, and keys 4, 12 and
        ' 17 have 0.0F.
        LoadFactorDict.Add(9, New List(Of Single)(New Single() {9.0F, 0.0F, 1.0F, 1.0F}))
        LoadFactorDict.Add(10, New List(Of Single)(New Single() {10.0F, 0.0F, 1.0F, 0.7F}))
        LoadFactorDict.Add(11, New List(Of Single)(New Single() {11.0F, 0.0F, 1.0F, 0.7F}))
        LoadFactorDict.Add(12, New List(Of Single)(New Single() {12.0F, 0.0F, 1.0F, 0.0F}))
        LoadFactorDict.Add(13, New List(Of Single)(New Single() {13.0F, 0.0F, 1.0F, 0.7F}))
        LoadFactorDict.Add(14, New List(Of Single)(New Single() {14.0F, 0.0F, 1.0F, 1.0F}))
        LoadFactorDict.Add(15, New List(Of Single)(New Single() {15.0F, 0.0F, 1.0F, 0.7F}))
        LoadFactorDict.Add(16, New List(Of Single)(New Single() {16.0F, 0.0F, 1.0F, 0.7F}))
        LoadFactorDict.Add(17, New List(Of Single)(New Single() {17.0F, 0.0F, 1.0F, 0.0F}))

        Cur_LBean.setLoadFacs(LoadFactorDict)

        ' The origin table matches the stress method's; only the lists it points at differ, so
        ' origin 10 here gets {9, 0, 1.0, 1.0}.
        Origindict.Add(0, New Origin(0, "XXX", 1.0F, LoadFactorDict(0), 0))
        Origindict.Add(1, New Origin(1, "Eigengewicht", 1.0F, LoadFactorDict(0), 1))
        Origindict.Add(2, New Origin(2, "Wind", 1.0F, LoadFactorDict(1), 4))
        Origindict.Add(3, New Origin(3, "Schnee(kurz)", 1.0F, LoadFactorDict(2), 4))
        Origindict.Add(4, New Origin(4, "Schnee(mittel)", 1.0F, LoadFactorDict(3), 3))
        Origindict.Add(5, New Origin(5, "Mannlast", 1.0F, LoadFactorDict(4), 4))
        Origindict.Add(6, New Origin(6, "Nutzlasten_1", 1.0F, LoadFactorDict(5), 3))
        Origindict.Add(7, New Origin(7, "Nutzlasten_2", 1.0F, LoadFactorDict(6), 3))
        Origindict.Add(8, New Origin(8, "Nutzlasten_3", 1.0F, LoadFactorDict(7), 4))
        Origindict.Add(9, New Origin(9, "Nutzlasten_4", 1.0F, LoadFactorDict(8), 3))
        Origindict.Add(10, New Origin(10, "Nutzlasten_5", 1.0F, LoadFactorDict(9), 2))
        Origindict.Add(11, New Origin(11, "Nutzlasten_6", 1.0F, LoadFactorDict(10), 3))
        Origindict.Add(12, New Origin(12, "Nutzlasten_7", 1.0F, LoadFactorDict(11), 3))
        Origindict.Add(13, New Origin(13, "Nutzlasten_8", 1.0F, LoadFactorDict(12), 4))
        Origindict.Add(14, New Origin(14, "Nutzlasten_9", 1.0F, LoadFactorDict(13), 4))
        Origindict.Add(15, New Origin(15, "Nutzlasten_10", 1.0F, LoadFactorDict(14), 4))
        Origindict.Add(16, New Origin(16, "Nutzlasten_11", 1.0F, LoadFactorDict(15), 4))
        Origindict.Add(17, New Origin(17, "Nutzlasten_12", 1.0F, LoadFactorDict(16), 4))
        Origindict.Add(18, New Origin(18, "H-Lasten", 1.0F, LoadFactorDict(17), 4))

        Cur_LBean.setOrigins(Origindict)

    End Sub

    ''' <summary>
    ''' Builds the factor set for the quasi-permanent serviceability case. Here the fourth value is
    ''' 0.0F in every list, and all the variation is in the third value, from 0.0F up to 1.0F.
    ''' </summary>
    Public Sub set_FactorsForServiceAbilityQuasiPermanentSituation(ByVal Cur_LBean As LoadBean)

        Dim LoadFactorDict As New Dictionary(Of Integer, List(Of Single))
        Dim Origindict As New Dictionary(Of Integer, Origin)

        ' Key 0 is {0, 0, 1.0, 0}, so origins 0 and 1 each get a third value of 1.0F. Keys 1, 2,
        ' 4, 12 and 17 have 0.0F there, so Wind, Schnee(kurz), Mannlast, Nutzlasten_8 and H-Lasten
        ' end up with zeros in both last places.
        LoadFactorDict.Add(0, New List(Of Single)(New Single() {0.0F, 0.0F, 1.0F, 0.0F}))
        LoadFactorDict.Add(1, New List(Of Single)(New Single() {1.0F, 0.0F, 0.0F, 0.0F}))
        LoadFactorDict.Add(2, New List(Of Single)(New Single() {2.0F, 0.0F, 0.0F, 0.0F}))
        LoadFactorDict.Add(3, New List(Of Single)(New Single() {3.0F, 0.0F, 0.2F, 0.0F}))
        LoadFactorDict.Add(4, New List(Of Single)(New Single() {4.0F, 0.0F, 0.0F, 0.0F}))
        LoadFactorDict.Add(5, New List(Of Single)(New Single() {5.0F, 0.0F, 0.3F, 0.0F}))
        LoadFactorDict.Add(6, New List(Of Single)(New Single() {6.0F, 0.0F, 0.3F, 0.0F}))
        LoadFactorDict.Add(7, New List(Of Single)(New Single() {7.0F, 0.0F, 0.6F, 0.0F}))
        LoadFactorDict.Add(8, New List(Of Single)(New Single() {8.0F, 0.0F, 0.6F, 0.0F}))
        LoadFactorDict.Add(9, New List(Of Single)(New Single() {9.0F, 0.0F, 0.8F, 0.0F}))
        LoadFactorDict.Add(10, New List(Of Single)(New Single() {10.0F, 0.0F, 0.6F, 0.0F}))
        LoadFactorDict.Add(11, New List(Of Single)(New Single() {11.0F, 0.0F, 0.3F, 0.0F}))
        LoadFactorDict.Add(12, New List(Of Single)(New Single() {12.0F, 0.0F, 0.0F, 0.0F}))
        LoadFactorDict.Add(13, New List(Of Single)(New Single() {13.0F, 0.0F, 0.6F, 0.0F}))
        ' After key 0, key 14 is the only list with a third value of 1.0F, and it feeds origin 15,
        ' Nutzlasten_10.
        LoadFactorDict.Add(14, New List(Of Single)(New Single() {14.0F, 0.0F, 1.0F, 0.0F}))
        LoadFactorDict.Add(15, New List(Of Single)(New Single() {15.0F, 0.0F, 0.3F, 0.0F}))
        LoadFactorDict.Add(16, New List(Of Single)(New Single() {16.0F, 0.0F, 0.3F, 0.0F}))
        LoadFactorDict.Add(17, New List(Of Single)(New Single() {17.0F, 0.0F, 0.0F, 0.0F}))

        Cur_LBean.setLoadFacs(LoadFactorDict)

        Origindict.Add(0, New Origin(0, "XXX", 1.0F, LoadFactorDict(0), 0))
        Origindict.Add(1, New Origin(1, "Eigengewicht", 1.0F, LoadFactorDict(0), 1))
        Origindict.Add(2, New Origin(2, "Wind", 1.0F, LoadFactorDict(1), 4))
        Origindict.Add(3, New Origin(3, "Schnee(kurz)", 1.0F, LoadFactorDict(2), 4))
        Origindict.Add(4, New Origin(4, "Schnee(mittel)", 1.0F, LoadFactorDict(3), 3))
        Origindict.Add(5, New Origin(5, "Mannlast", 1.0F, LoadFactorDict(4), 4))
        Origindict.Add(6, New Origin(6, "Nutzlasten_1", 1.0F, LoadFactorDict(5), 3))
        Origindict.Add(7, New Origin(7, "Nutzlasten_2", 1.0F, LoadFactorDict(6), 3))
        Origindict.Add(8, New Origin(8, "Nutzlasten_3", 1.0F, LoadFactorDict(7), 4))
        Origindict.Add(9, New Origin(9, "Nutzlasten_4", 1.0F, LoadFactorDict(8), 3))
        ' Worked case: origin 10 gets LoadFactorDict(9) = {9, 0, 0.8, 0}, compared with 1.5 and
        ' 1.5 in the stress set.
        Origindict.Add(10, New Origin(10, "Nutzlasten_5", 1.0F, LoadFactorDict(9), 2))
        Origindict.Add(11, New Origin(11, "Nutzlasten_6", 1.0F, LoadFactorDict(10), 3))
        Origindict.Add(12, New Origin(12, "Nutzlasten_7", 1.0F, LoadFactorDict(11), 3))
        Origindict.Add(13, New Origin(13, "Nutzlasten_8", 1.0F, LoadFactorDict(12), 4))
        Origindict.Add(14, New Origin(14, "Nutzlasten_9", 1.0F, LoadFactorDict(13), 4))
        Origindict.Add(15, New Origin(15, "Nutzlasten_10", 1.0F, LoadFactorDict(14), 4))
        Origindict.Add(16, New Origin(16, "Nutzlasten_11", 1.0F, LoadFactorDict(15), 4))
        Origindict.Add(17, New Origin(17, "Nutzlasten_12", 1.0F, LoadFactorDict(16), 4))
        Origindict.Add(18, New Origin(18, "H-Lasten", 1.0F, LoadFactorDict(17), 4))

        Cur_LBean.setOrigins(Origindict)

    End Sub


End Class
