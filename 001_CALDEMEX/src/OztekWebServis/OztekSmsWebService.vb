Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace OztekWebServis
    
    ''' <summary>
    ''' Proxy for the binding "OztekSmsWebService". Every operation takes kullanicino, kullaniciadi
    ''' and sifre as its first three arguments and returns one string. Each operation has a blocking
    ''' form and a background form; the background form reports through its Completed event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="OztekSmsWebServiceBinding", [Namespace]:="urn:OztekSmsWebService")>  _
    Public Class OztekSmsWebService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One callback field per operation. Each is filled on the first background call of that
        ''' operation and reused afterwards.
        ''' </summary>
        Private TekSmsiBirdenCokNumarayaGonderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HerBirNumarayaFarkliSmsGonderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SmsiptaletOperationCompleted As System.Threading.SendOrPostCallback
        
        Private OrjinatorGonderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RaporSorgulaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UyeBilgisiSorgulaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private OrjinatorSorgulaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GunlukRaporSorgulaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ikitariharasisorgulaXMLverOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ikitariharasisorgulaXMLverIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private gelenSMSleriSorgulaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has assigned UseDefaultCredentials or the start address was not
        ''' local. False only while the credentials default came from a local start address.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Each new proxy reads the address from application settings once, here. A settings change
        ''' made after construction reaches only proxies created later, or addresses assigned
        ''' through Url.
        ''' </summary>
        Public Sub New()
            ' The base constructor runs first. So when the Url setter below checks the address
            ' being replaced, it sees whatever the base class starts with, not a value this class
            ' has set.
            MyBase.New
            ' The address comes from application settings and goes through the shadowed Url
            ' setter. This happens before the flag below is decided.
            Me.Url = My.MySettings.Default.CALDEMEX_OztekWebServis_OztekSmsWebService
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowed UseDefaultCredentials setter, which
                ' raises the flag to True as a side effect.
                Me.UseDefaultCredentials = true
                ' Must come after the assignment above: it undoes the flag that setter just
                ' raised, so the Url setter may later clear the credentials. Swapping the two
                ' lines would leave the flag True and freeze the setting for the life of the
                ' instance.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A start address that is not local counts as an explicit choice. Later Url
                ' changes therefore never alter UseDefaultCredentials on this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Declared Shadows, so code that holds this object as SoapHttpClientProtocol or a further
        ''' base type calls the base Url directly and skips the credential check below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three tests must hold: the current address is local, the credentials default
                ' came from the constructor, and the new address is not local. Moving from
                ' localhost on port 8080 to another host clears default credentials. Moving
                ' between two localhost ports, or any move after an explicit UseDefaultCredentials
                ' assignment, leaves them unchanged. Because of AndAlso, value is parsed only when
                ' the first two tests pass.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, so the flag stays False. No code in this
                    ' class turns default credentials back on, so a later move back to a localhost
                    ' address leaves them off.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Stored only after the check, because the check must read the address being
                ' replaced, not the new one.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Also Shadows. An assignment made through a base-typed reference changes the base value
        ''' without raising the flag, so a later Url change through this class may still clear it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment marks the setting as the caller's own, even one that repeats the
                ' current value. After that, the Url setter never clears it.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised only from OnTekSmsiBirdenCokNumarayaGonderOperationCompleted, which runs only for
        ''' calls started with TekSmsiBirdenCokNumarayaGonderAsync. The blocking
        ''' TekSmsiBirdenCokNumarayaGonder never raises it.
        ''' </summary>
        Public Event TekSmsiBirdenCokNumarayaGonderCompleted As TekSmsiBirdenCokNumarayaGonderCompletedEventHandler
        
        ''' <summary>
        ''' Handlers attach per proxy instance. One handler receives the completions of every
        ''' background call of this operation on this proxy, and UserState is the only value that
        ''' tells those calls apart.
        ''' </summary>
        Public Event HerBirNumarayaFarkliSmsGonderCompleted As HerBirNumarayaFarkliSmsGonderCompletedEventHandler
        
        Public Event SmsiptaletCompleted As SmsiptaletCompletedEventHandler
        
        Public Event OrjinatorGonderCompleted As OrjinatorGonderCompletedEventHandler
        
        Public Event RaporSorgulaCompleted As RaporSorgulaCompletedEventHandler
        
        Public Event UyeBilgisiSorgulaCompleted As UyeBilgisiSorgulaCompletedEventHandler
        
        Public Event OrjinatorSorgulaCompleted As OrjinatorSorgulaCompletedEventHandler
        
        Public Event GunlukRaporSorgulaCompleted As GunlukRaporSorgulaCompletedEventHandler
        
        Public Event ikitariharasisorgulaXMLverCompleted As ikitariharasisorgulaXMLverCompletedEventHandler
        
        Public Event ikitariharasisorgulaXMLverIDCompleted As ikitariharasisorgulaXMLverIDCompletedEventHandler
        
        Public Event gelenSMSleriSorgulaCompleted As gelenSMSleriSorgulaCompletedEventHandler
        
        ''' <summary>
        ''' The first argument is the SOAPAction header, and the namespaces name the request and
        ''' response elements. Changing any of them changes the XML sent and expected for this
        ''' operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:testnamespace#TekSmsiBirdenCokNumarayaGonder", RequestNamespace:="urn:TekSmsiBirdenCokNumarayaGonder", ResponseNamespace:="urn:TekSmsiBirdenCokNumarayaGonder")>  _
        Public Function TekSmsiBirdenCokNumarayaGonder(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal orjinator As String, ByVal numaralar As String, ByVal mesaj As String, ByVal zaman As String, ByVal zamanasimi As String, ByVal tip As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Invoke looks up the SOAP metadata by this .NET method name, so the string must equal
            ' the method's own name. The array is matched to the parameters by position and must
            ' keep their order.
            Dim results() As Object = Me.Invoke("TekSmsiBirdenCokNumarayaGonder", New Object() {kullanicino, kullaniciadi, sifre, orjinator, numaralar, mesaj, zaman, zamanasimi, tip})
            ' results(0) is the part named "return". A SOAP fault makes Invoke throw
            ' SoapException, so that case never reaches this line.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub TekSmsiBirdenCokNumarayaGonderAsync(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal orjinator As String, ByVal numaralar As String, ByVal mesaj As String, ByVal zaman As String, ByVal zamanasimi As String, ByVal tip As String)
            ' Passes Nothing as userState, so CancelAsync cannot single out this call later.
            Me.TekSmsiBirdenCokNumarayaGonderAsync(kullanicino, kullaniciadi, sifre, orjinator, numaralar, mesaj, zaman, zamanasimi, tip, Nothing)
        End Sub
        
        Public Overloads Sub TekSmsiBirdenCokNumarayaGonderAsync(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal orjinator As String, ByVal numaralar As String, ByVal mesaj As String, ByVal zaman As String, ByVal zamanasimi As String, ByVal tip As String, ByVal userState As Object)
            ' The delegate is created only once, so repeated background calls share one callback
            ' instead of allocating a new one each time.
            If (Me.TekSmsiBirdenCokNumarayaGonderOperationCompleted Is Nothing) Then
                ' The delegate is bound to this instance, so completions always go to this proxy's
                ' own event even when several proxies exist side by side.
                Me.TekSmsiBirdenCokNumarayaGonderOperationCompleted = AddressOf Me.OnTekSmsiBirdenCokNumarayaGonderOperationCompleted
            End If
            ' InvokeAsync returns at once. The completion is posted through the synchronization
            ' context captured when the call starts, so a call started on the Windows Forms UI
            ' thread raises its Completed event on that thread. CancelAsync reaches this call only
            ' through the same userState object.
            Me.InvokeAsync("TekSmsiBirdenCokNumarayaGonder", New Object() {kullanicino, kullaniciadi, sifre, orjinator, numaralar, mesaj, zaman, zamanasimi, tip}, Me.TekSmsiBirdenCokNumarayaGonderOperationCompleted, userState)
        End Sub
        
        Private Sub OnTekSmsiBirdenCokNumarayaGonderOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the outcome, including any error, is dropped without
            ' notice. Failures in the background path never throw to the caller of the Async
            ' method; they arrive only in the event's Error.
            If (Not (Me.TekSmsiBirdenCokNumarayaGonderCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands the callback an InvokeCompletedEventArgs as its state, so this
                ' cast holds for every callback registered through the field above.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on unchanged. Handlers should
                ' check Error and Cancelled before reading the result.
                RaiseEvent TekSmsiBirdenCokNumarayaGonderCompleted(Me, New TekSmsiBirdenCokNumarayaGonderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The request and response namespaces are per operation. The SOAPAction value uses the
        ''' urn:testnamespace prefix, as every operation in this class does, and only the part after
        ''' # differs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:testnamespace#HerBirNumarayaFarkliSmsGonder", RequestNamespace:="urn:HerBirNumarayaFarkliSmsGonder", ResponseNamespace:="urn:HerBirNumarayaFarkliSmsGonder")>  _
        Public Function HerBirNumarayaFarkliSmsGonder(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal orjinator As String, ByVal numaramesaj As String, ByVal zaman As String, ByVal zamanasimi As String, ByVal tip As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' numaramesaj carries numbers and texts together in one string. Its layout is not
            ' checked here.
            Dim results() As Object = Me.Invoke("HerBirNumarayaFarkliSmsGonder", New Object() {kullanicino, kullaniciadi, sifre, orjinator, numaramesaj, zaman, zamanasimi, tip})
            ' CType on Nothing yields Nothing. If the response carries no value, the caller gets
            ' Nothing rather than an exception and must allow for it.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Takes eight parameters, one fewer than the TekSmsiBirdenCokNumarayaGonder overload,
        ''' because numbers and texts travel together in numaramesaj. Forwards with Nothing as
        ''' userState.
        ''' </summary>
        Public Overloads Sub HerBirNumarayaFarkliSmsGonderAsync(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal orjinator As String, ByVal numaramesaj As String, ByVal zaman As String, ByVal zamanasimi As String, ByVal tip As String)
            Me.HerBirNumarayaFarkliSmsGonderAsync(kullanicino, kullaniciadi, sifre, orjinator, numaramesaj, zaman, zamanasimi, tip, Nothing)
        End Sub
        
        ''' <summary>
        ''' The eight values go into the array in the same order as in the blocking
        ''' HerBirNumarayaFarkliSmsGonder. The two arrays must be changed together with the
        ''' parameter list.
        ''' </summary>
        Public Overloads Sub HerBirNumarayaFarkliSmsGonderAsync(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal orjinator As String, ByVal numaramesaj As String, ByVal zaman As String, ByVal zamanasimi As String, ByVal tip As String, ByVal userState As Object)
            If (Me.HerBirNumarayaFarkliSmsGonderOperationCompleted Is Nothing) Then
                Me.HerBirNumarayaFarkliSmsGonderOperationCompleted = AddressOf Me.OnHerBirNumarayaFarkliSmsGonderOperationCompleted
            End If
            Me.InvokeAsync("HerBirNumarayaFarkliSmsGonder", New Object() {kullanicino, kullaniciadi, sifre, orjinator, numaramesaj, zaman, zamanasimi, tip}, Me.HerBirNumarayaFarkliSmsGonderOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs through the synchronization context captured when the call started. An exception
        ''' thrown by a handler leaves this method uncaught.
        ''' </summary>
        Private Sub OnHerBirNumarayaFarkliSmsGonderOperationCompleted(ByVal arg As Object)
            If (Not (Me.HerBirNumarayaFarkliSmsGonderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the four values in this operation's own args type, so handlers get an
                ' object specific to HerBirNumarayaFarkliSmsGonder.
                RaiseEvent HerBirNumarayaFarkliSmsGonderCompleted(Me, New HerBirNumarayaFarkliSmsGonderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The SOAPAction and both namespaces use Smsiptalet exactly as written. A spelling change
        ''' here changes the XML element names on the wire.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:testnamespace#Smsiptalet", RequestNamespace:="urn:Smsiptalet", ResponseNamespace:="urn:Smsiptalet")>  _
        Public Function Smsiptalet(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal ozelid As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' ozelid is sent as given; an empty or unknown value is left for the service to
            ' answer.
            Dim results() As Object = Me.Invoke("Smsiptalet", New Object() {kullanicino, kullaniciadi, sifre, ozelid})
            ' Returns the service's reply string as is. No success or error code in it is read or
            ' acted on in this class.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Four parameters: the three common ones plus ozelid. Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub SmsiptaletAsync(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal ozelid As String)
            Me.SmsiptaletAsync(kullanicino, kullaniciadi, sifre, ozelid, Nothing)
        End Sub
        
        Public Overloads Sub SmsiptaletAsync(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal ozelid As String, ByVal userState As Object)
            If (Me.SmsiptaletOperationCompleted Is Nothing) Then
                ' Bound once to this instance's handler. Every later SmsiptaletAsync call reuses
                ' the same delegate.
                Me.SmsiptaletOperationCompleted = AddressOf Me.OnSmsiptaletOperationCompleted
            End If
            ' Sends the same four values, in the same order, as the blocking Smsiptalet builds.
            Me.InvokeAsync("Smsiptalet", New Object() {kullanicino, kullaniciadi, sifre, ozelid}, Me.SmsiptaletOperationCompleted, userState)
        End Sub
        
        Private Sub OnSmsiptaletOperationCompleted(ByVal arg As Object)
            ' SmsiptaletCompletedEvent is the delegate field Visual Basic generates behind the
            ' SmsiptaletCompleted event. Nothing here means no handler is attached.
            If (Not (Me.SmsiptaletCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SmsiptaletCompleted(Me, New SmsiptaletCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends orjinator and aciklama after the three common values. The SOAPAction uses the same
        ''' shared prefix as the other operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:testnamespace#OrjinatorGonder", RequestNamespace:="urn:OrjinatorGonder", ResponseNamespace:="urn:OrjinatorGonder")>  _
        Public Function OrjinatorGonder(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal orjinator As String, ByVal aciklama As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Five values: the common three, then orjinator and aciklama in that order. In RPC
            ' style each value is written under its parameter's name, so a swap would send each
            ' value under the other's name.
            Dim results() As Object = Me.Invoke("OrjinatorGonder", New Object() {kullanicino, kullaniciadi, sifre, orjinator, aciklama})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards the five operation values with Nothing as userState, so this call cannot be
        ''' cancelled on its own.
        ''' </summary>
        Public Overloads Sub OrjinatorGonderAsync(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal orjinator As String, ByVal aciklama As String)
            Me.OrjinatorGonderAsync(kullanicino, kullaniciadi, sifre, orjinator, aciklama, Nothing)
        End Sub
        
        Public Overloads Sub OrjinatorGonderAsync(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal orjinator As String, ByVal aciklama As String, ByVal userState As Object)
            If (Me.OrjinatorGonderOperationCompleted Is Nothing) Then
                Me.OrjinatorGonderOperationCompleted = AddressOf Me.OnOrjinatorGonderOperationCompleted
            End If
            ' The array must match the one built in OrjinatorGonder, element for element.
            Me.InvokeAsync("OrjinatorGonder", New Object() {kullanicino, kullaniciadi, sifre, orjinator, aciklama}, Me.OrjinatorGonderOperationCompleted, userState)
        End Sub
        
        Private Sub OnOrjinatorGonderOperationCompleted(ByVal arg As Object)
            ' The outcome is passed on only when a handler is attached to
            ' OrjinatorGonderCompleted. Otherwise any error from the call is lost.
            If (Not (Me.OrjinatorGonderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OrjinatorGonderCompleted(Me, New OrjinatorGonderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes ozelid and numara after the three common values. The reply is a single string,
        ''' like every operation here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:testnamespace#RaporSorgula", RequestNamespace:="urn:RaporSorgula", ResponseNamespace:="urn:RaporSorgula")>  _
        Public Function RaporSorgula(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal ozelid As String, ByVal numara As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' ozelid goes fourth and numara fifth. Swapping them in the array would send each
            ' value under the other's name.
            Dim results() As Object = Me.Invoke("RaporSorgula", New Object() {kullanicino, kullaniciadi, sifre, ozelid, numara})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState. Use the overload that takes userState when the call
        ''' may need to be cancelled.
        ''' </summary>
        Public Overloads Sub RaporSorgulaAsync(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal ozelid As String, ByVal numara As String)
            Me.RaporSorgulaAsync(kullanicino, kullaniciadi, sifre, ozelid, numara, Nothing)
        End Sub
        
        Public Overloads Sub RaporSorgulaAsync(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal ozelid As String, ByVal numara As String, ByVal userState As Object)
            If (Me.RaporSorgulaOperationCompleted Is Nothing) Then
                Me.RaporSorgulaOperationCompleted = AddressOf Me.OnRaporSorgulaOperationCompleted
            End If
            ' Same five values, in the same order, as the blocking RaporSorgula.
            Me.InvokeAsync("RaporSorgula", New Object() {kullanicino, kullaniciadi, sifre, ozelid, numara}, Me.RaporSorgulaOperationCompleted, userState)
        End Sub
        
        Private Sub OnRaporSorgulaOperationCompleted(ByVal arg As Object)
            ' Reached on the captured context. The event is raised only when
            ' RaporSorgulaCompletedEvent is not Nothing.
            If (Not (Me.RaporSorgulaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RaporSorgulaCompleted(Me, New RaporSorgulaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation takes no parameter beyond the three common ones.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:testnamespace#UyeBilgisiSorgula", RequestNamespace:="urn:UyeBilgisiSorgula", ResponseNamespace:="urn:UyeBilgisiSorgula")>  _
        Public Function UyeBilgisiSorgula(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' The array holds only the three common values. No other input is sent for this
            ' operation.
            Dim results() As Object = Me.Invoke("UyeBilgisiSorgula", New Object() {kullanicino, kullaniciadi, sifre})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards the three common values with Nothing as userState.
        ''' </summary>
        Public Overloads Sub UyeBilgisiSorgulaAsync(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String)
            Me.UyeBilgisiSorgulaAsync(kullanicino, kullaniciadi, sifre, Nothing)
        End Sub
        
        Public Overloads Sub UyeBilgisiSorgulaAsync(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal userState As Object)
            If (Me.UyeBilgisiSorgulaOperationCompleted Is Nothing) Then
                Me.UyeBilgisiSorgulaOperationCompleted = AddressOf Me.OnUyeBilgisiSorgulaOperationCompleted
            End If
            ' The array holds just the three common values, mirroring the blocking
            ' UyeBilgisiSorgula.
            Me.InvokeAsync("UyeBilgisiSorgula", New Object() {kullanicino, kullaniciadi, sifre}, Me.UyeBilgisiSorgulaOperationCompleted, userState)
        End Sub
        
        Private Sub OnUyeBilgisiSorgulaOperationCompleted(ByVal arg As Object)
            If (Not (Me.UyeBilgisiSorgulaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UyeBilgisiSorgulaCompleted(Me, New UyeBilgisiSorgulaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes orjinator as its fourth argument, in the same position OrjinatorGonder uses.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:testnamespace#OrjinatorSorgula", RequestNamespace:="urn:OrjinatorSorgula", ResponseNamespace:="urn:OrjinatorSorgula")>  _
        Public Function OrjinatorSorgula(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal orjinator As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Four values: the common three, then orjinator.
            Dim results() As Object = Me.Invoke("OrjinatorSorgula", New Object() {kullanicino, kullaniciadi, sifre, orjinator})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState, so CancelAsync cannot single this call out.
        ''' </summary>
        Public Overloads Sub OrjinatorSorgulaAsync(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal orjinator As String)
            Me.OrjinatorSorgulaAsync(kullanicino, kullaniciadi, sifre, orjinator, Nothing)
        End Sub
        
        Public Overloads Sub OrjinatorSorgulaAsync(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal orjinator As String, ByVal userState As Object)
            If (Me.OrjinatorSorgulaOperationCompleted Is Nothing) Then
                Me.OrjinatorSorgulaOperationCompleted = AddressOf Me.OnOrjinatorSorgulaOperationCompleted
            End If
            ' Same four values as the blocking OrjinatorSorgula builds. Keep both arrays in step
            ' with the parameter list.
            Me.InvokeAsync("OrjinatorSorgula", New Object() {kullanicino, kullaniciadi, sifre, orjinator}, Me.OrjinatorSorgulaOperationCompleted, userState)
        End Sub
        
        Private Sub OnOrjinatorSorgulaOperationCompleted(ByVal arg As Object)
            If (Not (Me.OrjinatorSorgulaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OrjinatorSorgulaCompleted(Me, New OrjinatorSorgulaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes tarih as the only value after the three common ones.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:testnamespace#GunlukRaporSorgula", RequestNamespace:="urn:GunlukRaporSorgula", ResponseNamespace:="urn:GunlukRaporSorgula")>  _
        Public Function GunlukRaporSorgula(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal tarih As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' tarih is passed as a plain string; no date format is checked or applied here.
            Dim results() As Object = Me.Invoke("GunlukRaporSorgula", New Object() {kullanicino, kullaniciadi, sifre, tarih})
            ' The reply string is returned unchanged to the caller.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards tarih with Nothing as userState.
        ''' </summary>
        Public Overloads Sub GunlukRaporSorgulaAsync(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal tarih As String)
            Me.GunlukRaporSorgulaAsync(kullanicino, kullaniciadi, sifre, tarih, Nothing)
        End Sub
        
        Public Overloads Sub GunlukRaporSorgulaAsync(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal tarih As String, ByVal userState As Object)
            If (Me.GunlukRaporSorgulaOperationCompleted Is Nothing) Then
                Me.GunlukRaporSorgulaOperationCompleted = AddressOf Me.OnGunlukRaporSorgulaOperationCompleted
            End If
            ' tarih travels as given, exactly as in the blocking GunlukRaporSorgula.
            Me.InvokeAsync("GunlukRaporSorgula", New Object() {kullanicino, kullaniciadi, sifre, tarih}, Me.GunlukRaporSorgulaOperationCompleted, userState)
        End Sub
        
        Private Sub OnGunlukRaporSorgulaOperationCompleted(ByVal arg As Object)
            If (Not (Me.GunlukRaporSorgulaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GunlukRaporSorgulaCompleted(Me, New GunlukRaporSorgulaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes two date strings after the three common values.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:testnamespace#ikitariharasisorgulaXMLver", RequestNamespace:="urn:ikitariharasisorgulaXMLver", ResponseNamespace:="urn:ikitariharasisorgulaXMLver")>  _
        Public Function ikitariharasisorgulaXMLver(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal baslangictarih As String, ByVal bitistarih As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' baslangictarih and bitistarih are plain strings. Their order and format are not
            ' checked, so a reversed range reaches the service unchanged.
            Dim results() As Object = Me.Invoke("ikitariharasisorgulaXMLver", New Object() {kullanicino, kullaniciadi, sifre, baslangictarih, bitistarih})
            ' The reply comes back as a string and is not parsed here.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards both date strings with Nothing as userState.
        ''' </summary>
        Public Overloads Sub ikitariharasisorgulaXMLverAsync(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal baslangictarih As String, ByVal bitistarih As String)
            Me.ikitariharasisorgulaXMLverAsync(kullanicino, kullaniciadi, sifre, baslangictarih, bitistarih, Nothing)
        End Sub
        
        Public Overloads Sub ikitariharasisorgulaXMLverAsync(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal baslangictarih As String, ByVal bitistarih As String, ByVal userState As Object)
            If (Me.ikitariharasisorgulaXMLverOperationCompleted Is Nothing) Then
                Me.ikitariharasisorgulaXMLverOperationCompleted = AddressOf Me.OnikitariharasisorgulaXMLverOperationCompleted
            End If
            ' The array order matches ikitariharasisorgulaXMLver: baslangictarih fourth,
            ' bitistarih fifth.
            Me.InvokeAsync("ikitariharasisorgulaXMLver", New Object() {kullanicino, kullaniciadi, sifre, baslangictarih, bitistarih}, Me.ikitariharasisorgulaXMLverOperationCompleted, userState)
        End Sub
        
        Private Sub OnikitariharasisorgulaXMLverOperationCompleted(ByVal arg As Object)
            If (Not (Me.ikitariharasisorgulaXMLverCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ikitariharasisorgulaXMLverCompleted(Me, New ikitariharasisorgulaXMLverCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The parameters are those of ikitariharasisorgulaXMLver, followed by smsid.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:testnamespace#ikitariharasisorgulaXMLverID", RequestNamespace:="urn:ikitariharasisorgulaXMLverID", ResponseNamespace:="urn:ikitariharasisorgulaXMLverID")>  _
        Public Function ikitariharasisorgulaXMLverID(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal baslangictarih As String, ByVal bitistarih As String, ByVal smsid As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' Same range handling as ikitariharasisorgulaXMLver, with smsid added as the sixth
            ' element. The array order must match the parameter list.
            Dim results() As Object = Me.Invoke("ikitariharasisorgulaXMLverID", New Object() {kullanicino, kullaniciadi, sifre, baslangictarih, bitistarih, smsid})
            ' The reply string is returned as is, with no check on its content.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards all six values with Nothing as userState.
        ''' </summary>
        Public Overloads Sub ikitariharasisorgulaXMLverIDAsync(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal baslangictarih As String, ByVal bitistarih As String, ByVal smsid As String)
            Me.ikitariharasisorgulaXMLverIDAsync(kullanicino, kullaniciadi, sifre, baslangictarih, bitistarih, smsid, Nothing)
        End Sub
        
        Public Overloads Sub ikitariharasisorgulaXMLverIDAsync(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal baslangictarih As String, ByVal bitistarih As String, ByVal smsid As String, ByVal userState As Object)
            If (Me.ikitariharasisorgulaXMLverIDOperationCompleted Is Nothing) Then
                Me.ikitariharasisorgulaXMLverIDOperationCompleted = AddressOf Me.OnikitariharasisorgulaXMLverIDOperationCompleted
            End If
            ' Six values, with smsid last, as in the blocking ikitariharasisorgulaXMLverID.
            Me.InvokeAsync("ikitariharasisorgulaXMLverID", New Object() {kullanicino, kullaniciadi, sifre, baslangictarih, bitistarih, smsid}, Me.ikitariharasisorgulaXMLverIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnikitariharasisorgulaXMLverIDOperationCompleted(ByVal arg As Object)
            ' A separate event and args type from ikitariharasisorgulaXMLver, so handlers for one
            ' operation do not receive completions of the other.
            If (Not (Me.ikitariharasisorgulaXMLverIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ikitariharasisorgulaXMLverIDCompleted(Me, New ikitariharasisorgulaXMLverIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same two date strings as the ikitariharasisorgula operations, then durum.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("urn:testnamespace#gelenSMSleriSorgula", RequestNamespace:="urn:gelenSMSleriSorgula", ResponseNamespace:="urn:gelenSMSleriSorgula")>  _
        Public Function gelenSMSleriSorgula(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal baslangictarih As String, ByVal bitistarih As String, ByVal durum As String) As <System.Xml.Serialization.SoapElementAttribute("return")> String
            ' durum goes out as the last element, after the two date strings, with no check on its
            ' value.
            Dim results() As Object = Me.Invoke("gelenSMSleriSorgula", New Object() {kullanicino, kullaniciadi, sifre, baslangictarih, bitistarih, durum})
            ' The reply string is returned unchanged to the caller.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards all six values with Nothing as userState.
        ''' </summary>
        Public Overloads Sub gelenSMSleriSorgulaAsync(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal baslangictarih As String, ByVal bitistarih As String, ByVal durum As String)
            Me.gelenSMSleriSorgulaAsync(kullanicino, kullaniciadi, sifre, baslangictarih, bitistarih, durum, Nothing)
        End Sub
        
        Public Overloads Sub gelenSMSleriSorgulaAsync(ByVal kullanicino As String, ByVal kullaniciadi As String, ByVal sifre As String, ByVal baslangictarih As String, ByVal bitistarih As String, ByVal durum As String, ByVal userState As Object)
            If (Me.gelenSMSleriSorgulaOperationCompleted Is Nothing) Then
                Me.gelenSMSleriSorgulaOperationCompleted = AddressOf Me.OngelenSMSleriSorgulaOperationCompleted
            End If
            ' Same six values, in the same order, as the blocking gelenSMSleriSorgula.
            Me.InvokeAsync("gelenSMSleriSorgula", New Object() {kullanicino, kullaniciadi, sifre, baslangictarih, bitistarih, durum}, Me.gelenSMSleriSorgulaOperationCompleted, userState)
        End Sub
        
        Private Sub OngelenSMSleriSorgulaOperationCompleted(ByVal arg As Object)
            ' The event is raised only when gelenSMSleriSorgulaCompletedEvent has a handler.
            ' Otherwise the result and any error are discarded.
            If (Not (Me.gelenSMSleriSorgulaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent gelenSMSleriSorgulaCompleted(Me, New gelenSMSleriSorgulaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class. The pending call is found by the userState object that was
        ''' passed when it started; calls started with Nothing cannot be targeted this way.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Declared Shadows. A call through a base-typed reference goes straight to the base
            ' method, which leads to the same outcome, since this method only forwards.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only for an absolute address whose host equals localhost, ignoring case,
        ''' and whose port is 1024 or higher. It is used both at construction and on every Url
        ''' assignment.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing gives False without parsing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' No parsing is tried here, so such input never throws from this method.
                Return false
            End If
            ' A relative or malformed address makes the Uri constructor throw UriFormatException,
            ' so the constructor and the Url setter fail on such input too.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Uri.Port supplies the scheme default when no port is written: http gives 80 and
            ' https gives 443, both below 1024. So only an address with an explicit high port,
            ' such as localhost:8080, passes. Schemes without a default port report -1 and fail
            ' this test.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                ' Reached only when both the host and the port tests pass.
                Return true
            End If
            ' Any other host, or a localhost address on a port below 1024, ends here.
            Return false
        End Function
    End Class
    
End Namespace
