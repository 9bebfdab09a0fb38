''' <summary>
''' The class is marked as resource-builder output, so its property list follows the resource file's
''' entries. Every property reads one embedded image by a key equal to its own name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCode("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
 System.Diagnostics.DebuggerNonUserCode()> _
Friend Class resImages
	
	''' <summary>
	''' This is shared by every property. It stays Nothing until ResourceManager is first read.
	''' </summary>
	Private Shared resourceMan As System.Resources.ResourceManager
	
	''' <summary>
	''' Left as Nothing, every lookup resolves against the calling thread's CurrentUICulture. When
	''' set, it pins one culture for all threads at once, because the field is Shared.
	''' </summary>
	Private Shared resourceCulture As System.Globalization.CultureInfo
	
	''' <summary>
	''' Every member of the class is Shared, so an instance made through this constructor carries no
	''' data. Because it is Friend, only code in the same assembly can call it.
	''' </summary>
	Friend Sub New()
		' The explicit call runs Object's constructor and does nothing more than the implicit base
		' call would do.
		MyBase.New()
	End Sub
	
	''' <summary>
	''' This is hidden from ordinary editor completion. It stays usable for code that needs lookups
	''' by a computed key, such as the numbered series below.
	''' </summary>
	<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Friend Shared ReadOnly Property ResourceManager() As System.Resources.ResourceManager
		Get
			' The manager is built lazily on the first access and then reused by every property.
			' The check has no lock, so two threads arriving together may each build one. The last
			' assignment is the one kept.
			If Object.ReferenceEquals(resourceMan, Nothing) Then
				' The base name must equal the root namespace, a dot and the resource file name.
				' If it drifts from the embedded resource name, the first lookup fails with a
				' MissingManifestResourceException rather than returning Nothing.
				Dim temp As System.Resources.ResourceManager = New System.Resources.ResourceManager("ReflexClient.resImages", GetType(resImages).Assembly)
				' The manager is built into a local first, so the shared field only ever goes from
				' Nothing to a finished manager. If the constructor throws, the field stays
				' Nothing and the next read of ResourceManager tries again. Creating the manager
				' does not open the embedded resources yet. They are located on the first
				' GetObject call, and that is where a wrong base name shows up.
				resourceMan = temp
			End If
			' Callers such as the properties below always get a non-Nothing manager from this
			' point on.
			Return resourceMan
		End Get
	End Property
	
	''' <summary>
	''' A Nothing value is allowed and means fall back to the current UI culture on each call.
	''' </summary>
	<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
	Friend Shared Property Culture() As System.Globalization.CultureInfo
		Get
			' The getter returns the field as stored. While it is Nothing, it does not report
			' which culture lookups use, because that culture is taken from the thread at the
			' moment of each GetObject call.
			Return resourceCulture
		End Get
		Set(ByVal Value As System.Globalization.CultureInfo)
			' Changing this affects only lookups made after the assignment. Images already handed
			' out keep the culture they were read with.
			resourceCulture = Value
		End Set
	End Property
	
	''' <summary>
	''' Every image property below repeats this pattern. Only the key string differs, and it always
	''' equals the property name.
	''' </summary>
	Friend Shared ReadOnly Property action1() As System.Drawing.Bitmap
		Get
			' Each key is matched case-sensitively with the default IgnoreCase setting. Renaming
			' the property changes nothing, but renaming the key string breaks the lookup.
			Dim obj As Object = ResourceManager.GetObject("action1", resourceCulture)
			' A missing key yields Nothing here and is passed on to the caller as Nothing. A
			' resource stored under this key that is not a Bitmap makes the cast throw
			' InvalidCastException.
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' action1 through action6 form a numbered series, with no action0 and nothing past action6. A
	''' key built as "action" &amp; n therefore resolves only for n from 1 to 6. For n = 7,
	''' GetObject finds no entry.
	''' </summary>
	Friend Shared ReadOnly Property action2() As System.Drawing.Bitmap
		Get
			' Suppose resourceCulture is Nothing and the thread's UI culture is fr-CA. GetObject
			' looks in satellite resources for fr-CA, then for fr, and finally in the neutral
			' resources embedded in this assembly. It returns the first match it finds.
			Dim obj As Object = ResourceManager.GetObject("action2", resourceCulture)
			' Each read of an image key deserializes a fresh Bitmap, so two reads of action2
			' return two distinct objects. The caller owns the one it gets. Disposing it leaves
			' later reads unaffected, and reading the property repeatedly, for example in a paint
			' handler, creates a new image each time.
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property action3() As System.Drawing.Bitmap
		Get
			' Only the digit in the literal separates this key from its neighbours. A mistyped
			' digit would silently return another image from the same series instead of raising an
			' error.
			Dim obj As Object = ResourceManager.GetObject("action3", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property action4() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("action4", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property action5() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("action5", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property action6() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("action6", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' actionEntrant, actionLien and actionSortant share the action prefix but are whole-word keys
	''' outside the numbered series. No numeric formula reaches them.
	''' </summary>
	Friend Shared ReadOnly Property actionEntrant() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("actionEntrant", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property actionLien() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("actionLien", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property actionSortant() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("actionSortant", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' ajouterFavori pairs by name with supprimerFavori further down. The two are separate entries,
	''' so removing one from the resource file leaves the other readable.
	''' </summary>
	Friend Shared ReadOnly Property ajouterFavori() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("ajouterFavori", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property apercu() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("apercu", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property apropos() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("apropos", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' The underscore and the digits are part of the key. Properties appear in the alphabetical
	''' order of their keys, ignoring case, which is why this entry sits between apropos and
	''' base_tool16.
	''' </summary>
	Friend Shared ReadOnly Property background_vs2005() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("background_vs2005", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' Here the digits follow the word directly, while another key in this class ends in an
	''' underscore and 16. A key built as word &amp; "_16" would therefore not find this entry.
	''' </summary>
	Friend Shared ReadOnly Property base_tool16() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("base_tool16", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property calendrier() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("calendrier", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property centrerFiliale() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("centrerFiliale", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property charger() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("charger", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property coller() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("coller", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' concurrent_du_client, fournisseur_du_client and partenaire_du_client share the suffix
	''' _du_client. A key built as prefix &amp; "_du_client" resolves only for those three prefixes.
	''' For example, "client_du_client" has no entry.
	''' </summary>
	Friend Shared ReadOnly Property concurrent_du_client() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("concurrent_du_client", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property copier() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("copier", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property couper() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("couper", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property creer() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("creer", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' This begins twelve keys with the crm_ prefix, running from crm_accueil to crm_societe.
	''' crm_concurrent, crm_fournisseur and crm_partenaire are looked up under different keys from
	''' the _du_client entries that start with the same words. Swapping one family for the other
	''' therefore reads a different entry.
	''' </summary>
	Friend Shared ReadOnly Property crm_accueil() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("crm_accueil", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property crm_action() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("crm_action", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property crm_concurrent() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("crm_concurrent", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property crm_contact() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("crm_contact", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property crm_etablis() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("crm_etablis", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property crm_filiale() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("crm_filiale", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property crm_fournisseur() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("crm_fournisseur", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property crm_groupe() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("crm_groupe", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property crm_opportunite() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("crm_opportunite", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property crm_partenaire() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("crm_partenaire", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property crm_proximite() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("crm_proximite", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property crm_societe() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("crm_societe", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' cube is also the last part of fond_bleu_cube, fond_bleu_vert_cube and fond_jaune_cube. Each
	''' of those is its own entry, and nothing here combines images.
	''' </summary>
	Friend Shared ReadOnly Property cube() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("cube", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property cube_calcul() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("cube_calcul", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property decomposer() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("decomposer", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' decomposer_annuler is a separate key from decomposer, not a variant chosen by culture or by
	''' a parameter. The caller must spell out the suffix.
	''' </summary>
	Friend Shared ReadOnly Property decomposer_annuler() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("decomposer_annuler", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' The key starts with a capital letter, and the lookup must keep that case to find the entry.
	''' </summary>
	Friend Shared ReadOnly Property Demarrage() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Demarrage", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property dragdropWindow() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("dragdropWindow", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' The capital G in _Grey is part of the key, so a lookup of "dragdropWindow_grey" returns
	''' Nothing. This key differs from dragdropWindow only by its suffix.
	''' </summary>
	Friend Shared ReadOnly Property dragdropWindow_Grey() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("dragdropWindow_Grey", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property dupliquer() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("dupliquer", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property enregistrer() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("enregistrer", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' enregistrer, enregistrerNouveau and enregistrerQuitter are three independent keys. The
	''' longer two begin with the shorter one, and the alphabetical listing keeps all three
	''' together.
	''' </summary>
	Friend Shared ReadOnly Property enregistrerNouveau() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("enregistrerNouveau", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property enregistrerQuitter() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("enregistrerQuitter", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' This is one of four etat_ entries, each under its own key. Adding a state needs both a
	''' resource entry and a property here.
	''' </summary>
	Friend Shared ReadOnly Property etat_a_faire() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("etat_a_faire", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' etat_abandonne comes after etat_a_faire because, in this listing, an underscore sorts ahead
	''' of the letter b at the same position.
	''' </summary>
	Friend Shared ReadOnly Property etat_abandonne() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("etat_abandonne", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' The underscore inside en_cours is part of the key, so "etat_encours" is not an entry.
	''' </summary>
	Friend Shared ReadOnly Property etat_en_cours() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("etat_en_cours", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' etat_termine closes the four etat_ keys. A state name other than a_faire, abandonne,
	''' en_cours or termine, appended to "etat_", gives no entry, and the lookup returns Nothing.
	''' </summary>
	Friend Shared ReadOnly Property etat_termine() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("etat_termine", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' This is the first of five images keyed etoiles0 through etoiles4. The digit is not padded,
	''' so a count of 2 reads "etoiles2" and 5 or more has no key.
	''' </summary>
	Friend Shared ReadOnly Property etoiles0() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("etoiles0", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' The digit is not padded, so a count n gives "etoiles" &amp; n. A count of 1 reads this key,
	''' while "etoiles01" has no entry.
	''' </summary>
	Friend Shared ReadOnly Property etoiles1() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("etoiles1", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property etoiles2() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("etoiles2", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property etoiles3() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("etoiles3", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' This is the highest key in the series. A caller that clamps a count to the range 0 to 4
	''' before building the key always lands on one of the five entries. For example, 7 clamped
	''' becomes 4 and reads this key.
	''' </summary>
	Friend Shared ReadOnly Property etoiles4() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("etoiles4", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property excel() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("excel", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' filtre_ajouter, filtre_restaurer and filtre_supprimer share the filtre_ prefix. filtrer,
	''' listed right after them, is a separate key without the underscore.
	''' </summary>
	Friend Shared ReadOnly Property filtre_ajouter() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("filtre_ajouter", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property filtre_restaurer() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("filtre_restaurer", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property filtre_supprimer() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("filtre_supprimer", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property filtrer() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("filtrer", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' This starts eleven keys that use the fleche prefix with no separator. Unlike the filtre_
	''' keys, the next part joins directly, as in "fleche" &amp; "Dernier", and the capital letter
	''' after the prefix must be kept.
	''' </summary>
	Friend Shared ReadOnly Property flecheDernier() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("flecheDernier", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property flecheDoubleDroite() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("flecheDoubleDroite", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property flecheDoubleGauche() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("flecheDoubleGauche", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property flecheDroite() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("flecheDroite", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property flecheEtape() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("flecheEtape", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property flecheGauche() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("flecheGauche", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' flecheOrangeBas and flecheOrangeHaut differ only in their last word, and each is read
	''' independently of the other.
	''' </summary>
	Friend Shared ReadOnly Property flecheOrangeBas() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("flecheOrangeBas", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property flecheOrangeHaut() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("flecheOrangeHaut", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property flechePrec() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("flechePrec", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property flechePremier() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("flechePremier", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property flecheSuiv() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("flecheSuiv", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' Nine keys use the fond_ prefix. fond_bleu_vert_cube and fond_bleuvert place the underscore
	''' differently, so "fond_bleu_vert" matches neither key and returns Nothing.
	''' </summary>
	Friend Shared ReadOnly Property fond_bleu() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("fond_bleu", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property fond_bleu_cube() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("fond_bleu_cube", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property fond_bleu_vert_cube() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("fond_bleu_vert_cube", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property fond_bleuvert() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("fond_bleuvert", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property fond_jaune() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("fond_jaune", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property fond_jaune_cube() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("fond_jaune_cube", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property fond_orange() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("fond_orange", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property fond_vert() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("fond_vert", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' fond_vert_pale extends fond_vert with a suffix. Both are present, and GetObject does no
	''' partial matching, so a read of one never falls back to the other.
	''' </summary>
	Friend Shared ReadOnly Property fond_vert_pale() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("fond_vert_pale", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' This is the second of the three _du_client keys. At lookup time it has no link to
	''' crm_fournisseur.
	''' </summary>
	Friend Shared ReadOnly Property fournisseur_du_client() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("fournisseur_du_client", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property graphique() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("graphique", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property hotel() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("hotel", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property imprimer() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("imprimer", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property inconnu() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("inconnu", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' This is the first of eleven images keyed led00sur10 through led10sur10. The first pair of
	''' digits is zero-padded. For example, step 7 reads "led07sur10", and any value outside 0 to 10
	''' has no key.
	''' </summary>
	Friend Shared ReadOnly Property led00sur10() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("led00sur10", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' For a step n from 0 to 10, the key is "led" &amp; n.ToString("00") &amp; "sur10". A step of
	''' 1 gives "led01sur10", which is read here. Without the padding, "led1sur10" has no entry.
	''' </summary>
	Friend Shared ReadOnly Property led01sur10() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("led01sur10", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property led02sur10() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("led02sur10", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property led03sur10() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("led03sur10", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property led04sur10() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("led04sur10", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property led05sur10() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("led05sur10", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property led06sur10() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("led06sur10", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property led07sur10() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("led07sur10", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property led08sur10() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("led08sur10", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property led09sur10() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("led09sur10", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' This is the only key in the series whose step needs no padding, because 10 already has two
	''' digits. n.ToString("00") still gives "10", so one formula covers the whole range.
	''' </summary>
	Friend Shared ReadOnly Property led10sur10() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("led10sur10", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' The key starts with a capital letter, and the lookup must keep that case to find the entry.
	''' </summary>
	Friend Shared ReadOnly Property Liste() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Liste", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property mesure_std() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("mesure_std", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property modifier() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("modifier", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property niveau_ajouter() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("niveau_ajouter", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' This key spells suprimer with one p, while supprimer and filtre_supprimer use two. A key
	''' built as "niveau_" &amp; "supprimer" therefore finds no entry. niveau_ajouter above is its
	''' counterpart by name.
	''' </summary>
	Friend Shared ReadOnly Property niveau_suprimer() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("niveau_suprimer", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property note_pun() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("note_pun", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property nouveau() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("nouveau", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' This key mixes capital letters with an underscore-separated 16, and all of it must match the
	''' stored name. It sorts at this point because the listing ignores case.
	''' </summary>
	Friend Shared ReadOnly Property OpenOffice_Calc_16() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("OpenOffice_Calc_16", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property ordonner() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("ordonner", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' This is the last of the three _du_client keys. crm_partenaire is a distinct entry read under
	''' its own key.
	''' </summary>
	Friend Shared ReadOnly Property partenaire_du_client() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("partenaire_du_client", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' popupListe and popupListeAnnuler share a prefix. Both are distinct from Liste, whose key is
	''' capitalised and stands alone.
	''' </summary>
	Friend Shared ReadOnly Property popupListe() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("popupListe", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property popupListeAnnuler() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("popupListeAnnuler", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property preferences() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("preferences", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' This is one of three entries, priBasse, priHaute and priNormale, that each read a separate
	''' key. No shared mapping exists between them in this class.
	''' </summary>
	Friend Shared ReadOnly Property priBasse() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("priBasse", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' priHaute sits between priBasse and priNormale only because of alphabetical order. The
	''' listing implies no ranking among the three.
	''' </summary>
	Friend Shared ReadOnly Property priHaute() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("priHaute", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' A caller mapping a priority to one of these keys gets Nothing for any other name, since only
	''' priBasse, priHaute and priNormale exist.
	''' </summary>
	Friend Shared ReadOnly Property priNormale() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("priNormale", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property quitter() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("quitter", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' This is the first of nine images keyed rec00sur08 through rec08sur08. Valid steps run 0 to
	''' 8, and a step of 3 reads "rec03sur08". A caller building the key from a number must pad it
	''' to two digits.
	''' </summary>
	Friend Shared ReadOnly Property rec00sur08() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("rec00sur08", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' Steps here are padded the same way as in the led series, but the fixed tail is "sur08"
	''' rather than "sur10". For example, "rec01sur10" has no entry.
	''' </summary>
	Friend Shared ReadOnly Property rec01sur08() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("rec01sur08", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property rec02sur08() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("rec02sur08", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property rec03sur08() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("rec03sur08", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property rec04sur08() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("rec04sur08", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property rec05sur08() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("rec05sur08", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property rec06sur08() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("rec06sur08", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property rec07sur08() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("rec07sur08", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' This is the top of the range. A step of 9 would build "rec09sur08", which has no entry. The
	''' rec series runs from 0 to 8 and the led series from 0 to 10, so one range check does not
	''' serve both.
	''' </summary>
	Friend Shared ReadOnly Property rec08sur08() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("rec08sur08", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property restaurant() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("restaurant", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property supprimer() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("supprimer", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' This is the counterpart by name of ajouterFavori. Each of the two returns Nothing on its own
	''' if its entry is missing.
	''' </summary>
	Friend Shared ReadOnly Property supprimerFavori() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("supprimerFavori", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property synchroniser() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("synchroniser", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property trier() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("trier", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' trier_desc extends trier with an underscore suffix, and the two are separate entries.
	''' </summary>
	Friend Shared ReadOnly Property trier_desc() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("trier_desc", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	Friend Shared ReadOnly Property trombone() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("trombone", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' user16 ends in digits with no separator, like base_tool16.
	''' </summary>
	Friend Shared ReadOnly Property user16() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("user16", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' vide is read like any other key. If its entry is missing, the property yields Nothing rather
	''' than an empty Bitmap.
	''' </summary>
	Friend Shared ReadOnly Property vide() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("vide", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' The key starts with a capital letter, and the lookup must keep that case to find the entry.
	''' </summary>
	Friend Shared ReadOnly Property Warning() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("Warning", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
	
	''' <summary>
	''' This is the last entry in the case-insensitive alphabetical listing, just after Warning. A
	''' new key that sorts after it would come below this property.
	''' </summary>
	Friend Shared ReadOnly Property word() As System.Drawing.Bitmap
		Get
			Dim obj As Object = ResourceManager.GetObject("word", resourceCulture)
			Return CType(obj,System.Drawing.Bitmap)
		End Get
	End Property
End Class
