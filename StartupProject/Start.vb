Module ModMain
   Sub Main()
      Dim objStart As New Start
      objStart.Main()
   End Sub
End Module

Class Start
   ''' <summary>
   ''' Both tabs are late-bound Objects, so every member used on them is resolved at run time; each
   ''' is set on its own thread and read from the other.
   ''' </summary>
   Private WithEvents tabContacts, tabNotes As Object
   ''' <summary>
   ''' Left edge given to the notes tab, 180 pixels left of the contacts tab: a contacts Left of
   ''' 1000 gives 820.
   ''' </summary>
   Private intNextLeft As Integer
   Private collTabs As New Collection

   ''' <summary>
   ''' Each enabled tab gets its own thread and message loop; a setting must read exactly "True" to
   ''' enable its tab.
   ''' </summary>
   Sub Main()
      If System.Configuration.ConfigurationManager.AppSettings.Item("ShowContacts") = "True" Then
         Dim myThread1 As System.Threading.Thread
         myThread1 = New System.Threading.Thread(AddressOf ShowTabContacts)
         myThread1.Start()
         ' The notes tab is placed from the contacts tab and sends it work through its window,
         ' so that window is made first; building both at once on two threads can also crash
         ' the drawing library under Mono.
         Do While (tabContacts Is Nothing OrElse Not tabContacts.IsHandleCreated) And myThread1.IsAlive
            System.Threading.Thread.Sleep(10)
         Loop
      End If

      If System.Configuration.ConfigurationManager.AppSettings.Item("ShowNotes") = "True" Then
         Dim myThread2 As System.Threading.Thread
         myThread2 = New System.Threading.Thread(AddressOf ShowTabNotes)
         myThread2.Start()
      End If
   End Sub

   Sub ShowTabContacts()
      Dim asmContacts As Reflection.Assembly
      asmContacts = Reflection.Assembly.LoadFrom("Desktop Contacts.dll")

      tabContacts = asmContacts.CreateInstance("Desktop_Contacts.frmTabContacts", True)
      Dim MyEventInfo As Reflection.EventInfo = tabContacts.GetType.GetEvent("TabGoToTop")
      ' The handler is bound by its method name as a string, so renaming that private Sub fails
      ' only at run time.
      MyEventInfo.AddEventHandler(tabContacts, [Delegate].CreateDelegate(MyEventInfo.EventHandlerType, Me, "tabContacts_TabGoToTop"))

      ' Lets handlers running on the notes thread call this form's members directly.
      tabContacts.CheckForIllegalCrossThreadCalls = False
      ' Run blocks until the form closes, keeping the thread alive for the wait loop in Main.
      Windows.Forms.Application.Run(tabContacts)

   End Sub

   Sub ShowTabNotes()
      Dim asmNotes As Reflection.Assembly
      asmNotes = Reflection.Assembly.LoadFrom("Desktop Notes.dll")

      Dim MyEventInfo(1) As Reflection.EventInfo
      tabNotes = asmNotes.CreateInstance("Desktop_Notes.frmTabNotes")
      MyEventInfo(0) = tabNotes.GetType.GetEvent("TabGoToTop")
      MyEventInfo(0).AddEventHandler(tabNotes, [Delegate].CreateDelegate(MyEventInfo(0).EventHandlerType, Me, "tabNotes_TabGoToTop"))
      MyEventInfo(1) = tabNotes.GetType.GetEvent("Load")
      MyEventInfo(1).AddEventHandler(tabNotes, [Delegate].CreateDelegate(MyEventInfo(1).EventHandlerType, Me, "tabNotes_Load"))

      System.Threading.Thread.Sleep(0)
      tabNotes.CheckForIllegalCrossThreadCalls = False

      ' Without a contacts tab the notes tab keeps its own position.
      If Not tabContacts Is Nothing Then
         intNextLeft = tabContacts.Left - 180
         tabNotes.Left = intNextLeft
      End If

      Windows.Forms.Application.Run(tabNotes)
   End Sub

   ''' <summary>
   ''' Each tab's TabGoToTop darkens the raising tab and lightens the other, and does nothing unless
   ''' both tabs exist.
   ''' </summary>
   Private Sub tabContacts_TabGoToTop()
      If Not tabNotes Is Nothing Then
         tabNotes.GoLighter()
         tabContacts.GoDarker()
      End If
   End Sub

   Private Sub tabNotes_Load(ByVal sender As Object, ByVal e As System.EventArgs)
      If Not tabContacts Is Nothing Then
         ' The contacts tab is changed on its own thread.
         tabContacts.BeginInvoke(New MethodInvoker(Sub() tabContacts.MakeTopMost()))
         tabContacts.BeginInvoke(New MethodInvoker(Sub() tabContacts.GoDarker()))
         tabNotes.GoLighter()
         ' The notes form's own load routine is called from here, and only when the contacts tab
         ' exists.
         tabNotes.frmTab_Load(sender, e)
      End If
   End Sub

   Private Sub tabNotes_TabGoToTop()
      If Not tabContacts Is Nothing Then
         tabContacts.GoLighter()
         tabNotes.GoDarker()
      End If
   End Sub

End Class
