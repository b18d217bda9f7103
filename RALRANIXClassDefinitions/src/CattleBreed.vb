''' <summary>
''' Holds a fixed catalog of 35 cattle breeds, each a Breed built from a display name and seven
''' numbers. The Boolean constructor fills every breed property, while the parameterless one leaves
''' them all Nothing for the serializer to set. GetBreedsDataList and GetBreedNames build fresh
''' lists from those properties in the same order, so an index in one matches the same breed in the
''' other. Both lists are read only after the breed properties have been filled.
''' </summary>
<Serializable()>
   Public Class CattleBreed
      ''' <summary>
      ''' XmlSerializer, which the XmlIgnore attributes below work with, needs a public
      ''' parameterless constructor. After this one runs, every breed property is Nothing until it
      ''' is set from stored data.
      ''' </summary>
      Public Sub New()
      End Sub

      ''' <summary>
      ''' Fills all 35 breed properties. The seven numbers go to Breed's constructor by position, so
      ''' their meaning is fixed by Breed, and a value must stay in its column when rows are edited.
      ''' </summary>
      Public Sub New(ByVal LoadData As Boolean)
         Angus = New Breed("Angus", 0.07, 1.2, 31, 8, 4, 3.8, 0.6)          ' added
         Aryshire = New Breed("Aryshire", 0.073, 1.0, 21, 36, 4, 3.4, 0.55)   ' added
         Braford = New Breed("Braford", 0.067, 1.2, 36, 7, 4, 3.8, 0.62) ' added
         Brahman = New Breed("Brahman", 0.064, 1.2, 31, 8, 4, 3.8, 0.62)       ' added
         Brangus = New Breed("Brangus", 0.067, 1.2, 33, 8, 4, 3.8, 0.62)      ' addedX
         Braunvieh = New Breed("Braunvieh", 0.084, 1.0, 39, 12, 4, 3.8, 0.57)    ' added
         ' The display name differs from the property name here ("Brown Swiss" has a space), so
         ' lookups by Name must use the spaced string. Maine Anjou, Polled Hereford, Santa
         ' Gertrudis and South Devon follow the same pattern.
         BrownSwiss = New Breed("Brown Swiss", 0.073, 1.0, 39, 37, 3.5, 3.3, 0.55)    ' Changed to Brown Swiss
         Canchim = New Breed("Canchim", 0.067, 1.2, 35, 8, 4, 3.8, 0.65)   ' addedX
         Charolais = New Breed("Charolais", 0.07, 1.2, 39, 9, 4, 3.8, 0.6)    ' addedX
         Chianina = New Breed("Chianina", 0.07, 1.2, 41, 6, 4, 3.4, 0.6)       ' addedX
         Devon = New Breed("Devon", 0.07, 1.2, 32, 8, 3.5, 3.3, 0.6)      ' addedX
         Friesian = New Breed("Friesian", 0.073, 1, 35, 37, 3.5, 3.3, 0.55)    ' added
         Galloway = New Breed("Galloway", 0.07, 1.2, 36, 8, 4, 3.8, 0.6)       ' addedX
         Gelbvieh = New Breed("Gelbvieh", 0.074, 1, 39, 11.5, 4, 3.8, 0.57)    ' addedX
         Guernsey = New Breed("Guernsey", 0.073, 1, 32, 35, 4.7, 3.7, 0.55)   ' addedX
         Gir = New Breed("Gir", 0.064, 1, 29, 10, 4, 3.8, 0.65)    ' changed puberty 29, Changed Density to 1
         Guzerat = New Breed("Guzerat", 0.064, 1.2, 32, 7, 4, 3.8, 0.65)
         Hereford = New Breed("Hereford", 0.07, 1.2, 36, 7, 4, 3.8, 0.6)      ' added
         Holstein = New Breed("Holstein", 0.073, 1, 43, 43, 3.5, 3.3, 0.55)   ' added
         Jersey = New Breed("Jersey", 0.073, 1, 32, 34, 5.2, 3.9, 0.55)   ' changed kgs/cal .06 to .073 ' changed BF-Kg to 5.2 > 5
         Limousin = New Breed("Limousin", 0.07, 1.2, 37, 9, 4, 3.8, 0.55)     ' changed puberty 37 '  changed cal/kg to 4.0
         Longhorn = New Breed("Longhorn", 0.07, 1.2, 33, 5, 4, 3.8, 0.6)      ' changed kgs/cal .06 to .07
         MaineAnjou = New Breed("Maine Anjou", 0.07, 1.2, 40, 9, 4, 3.8, 6.0)
         Nellore = New Breed("Nellore", 0.07, 1.2, 32, 7, 4, 3.8, 0.65)    ' CHANGED PUBERTY TO 32 
         Piedmontese = New Breed("Piedmontese", 0.07, 1.2, 38, 7, 4, 3.8, 0.6)    ' changed puberty 38, ADDED DENSITY
         Pinzgauer = New Breed("Pinzgauer", 0.07, 1.2, 38, 11, 4, 3.8, 0.6)  ' ADDED DENSITY
         PolledHereford = New Breed("Polled Hereford", 0.07, 1.2, 33, 7, 4, 3.8, 0.6) ' Changed Puberty from 35 to 33, added
         ' Unlike the other two-word breeds, this display name has no space, so a match against
         ' GetBreedNames must use "RedPoll".
         RedPoll = New Breed("RedPoll", 0.07, 1.2, 36, 10, 4, 3.8, 0.6)   ' changed puberty 35 > 36   ADDED DENSITY
         Sahiwal = New Breed("Sahiwal", 0.064, 1.2, 38, 8, 4, 3.8, 0.65)  ' changed puberty 29 > 38 , added Density
         Salers = New Breed("Salers", 0.07, 1.2, 35, 9, 4, 3.8, 0.6)    ' changed puberty 38 > 35,  added density
         SantaGertrudis = New Breed("Santa Gertrudis", 0.067, 1.2, 33, 8, 4, 3.8, 0.62)  'changed puberty 35 > 33,  added density
         Shorthorn = New Breed("Shorthorn", 0.07, 1.2, 37, 8.5, 4, 3.8, 0.6)  ' added density
         Simmental = New Breed("Simmental", 0.084, 1, 39, 12, 4, 3.8, 0.57)  '  added Density
         SouthDevon = New Breed("South Devon", 0.07, 1.2, 33, 8, 4, 3.8, 0.6)    ' changed puberty 38 > 33,  added density
         Tarentaise = New Breed("Tarentaise", 0.07, 1.2, 33, 9, 4, 3.8, 0.6)     ' changed puberty 38 > 33, added density
      End Sub

      ''' <summary>
      ''' XmlIgnore keeps this derived list out of the XML. A new list is built on each read, so
      ''' adding or removing items in the returned list leaves this object's properties unchanged.
      ''' If the parameterless constructor ran and nothing was set, every entry is Nothing.
      ''' </summary>
      <System.Xml.Serialization.XmlIgnore>
      Public ReadOnly Property GetBreedsDataList As List(Of Breed)
         Get
            ' The order here must match GetBreedNames item for item. A new breed has to be added
            ' at the same position in both lists, or index-based pairing between them shifts.
            Return New List(Of Breed) From {
               Angus,
               Aryshire,
               Braford,
               Brahman,
               Brangus,
               Braunvieh,
               BrownSwiss,
               Canchim,
               Charolais,
               Chianina,
               Devon,
               Friesian,
               Galloway,
               Gelbvieh,
               Guernsey,
               Gir,
               Guzerat,
               Hereford,
               Holstein,
               Jersey,
               Limousin,
               Longhorn,
               MaineAnjou,
               Nellore,
               Piedmontese,
               Pinzgauer,
               PolledHereford,
               RedPoll,
               Sahiwal,
               Salers,
               SantaGertrudis,
               Shorthorn,
               Simmental,
               SouthDevon,
               Tarentaise}
         End Get
      End Property

      ''' <summary>
      ''' Reads Name from each breed property in turn. If any of them is still Nothing, for example
      ''' after the parameterless constructor with no data loaded, this throws a
      ''' NullReferenceException instead of returning a partial list.
      ''' </summary>
      <System.Xml.Serialization.XmlIgnore>
      Public ReadOnly Property GetBreedNames As List(Of String)
         Get
            Return New List(Of String) From {
               Angus.Name,
               Aryshire.Name,
               Braford.Name,
               Brahman.Name,
               Brangus.Name,
               Braunvieh.Name,
               BrownSwiss.Name,
               Canchim.Name,
               Charolais.Name,
               Chianina.Name,
               Devon.Name,
               Friesian.Name,
               Galloway.Name,
               Gelbvieh.Name,
               Guernsey.Name,
               Gir.Name,
               Guzerat.Name,
               Hereford.Name,
               Holstein.Name,
               Jersey.Name,
               Limousin.Name,
               Longhorn.Name,
               MaineAnjou.Name,
               Nellore.Name,
               Piedmontese.Name,
               Pinzgauer.Name,
               PolledHereford.Name,
               RedPoll.Name,
               Sahiwal.Name,
               Salers.Name,
               SantaGertrudis.Name,
               Shorthorn.Name,
               Simmental.Name,
               SouthDevon.Name,
               Tarentaise.Name}
         End Get
      End Property

      ''' <summary>
      ''' Each breed is a read-write auto-property so XmlSerializer can write it out and restore it.
      ''' Replacing one here changes what both list properties return on their next read.
      ''' </summary>
      Public Property Angus As Breed

      Public Property Aryshire As Breed

      Public Property Braford As Breed

      Public Property Brahman As Breed

      Public Property Brangus As Breed

      Public Property Braunvieh As Breed

      Public Property BrownSwiss As Breed

      Public Property Canchim As Breed

      Public Property Charolais As Breed

      Public Property Chianina As Breed

      Public Property Devon As Breed

      Public Property Friesian As Breed

      Public Property Galloway As Breed

      Public Property Gelbvieh As Breed

      Public Property Guernsey As Breed

      Public Property Gir As Breed

      Public Property Guzerat As Breed

      Public Property Hereford As Breed

      Public Property Holstein As Breed

      Public Property Jersey As Breed

      Public Property Limousin As Breed

      Public Property Longhorn As Breed

      Public Property MaineAnjou As Breed

      Public Property Nellore As Breed

      Public Property Piedmontese As Breed

      Public Property Pinzgauer As Breed

      Public Property PolledHereford As Breed

      Public Property RedPoll As Breed

      Public Property Sahiwal As Breed

      Public Property Salers As Breed

      Public Property SantaGertrudis As Breed

      Public Property Shorthorn As Breed

      Public Property Simmental As Breed

      Public Property SouthDevon As Breed

      ''' <summary>
      ''' A new breed needs four things to appear everywhere: a property like this one, a line in
      ''' the Boolean constructor, and an entry in each of the two lists.
      ''' </summary>
      Public Property Tarentaise As Breed
   End Class
