' Resets and relabels the ntgOthers plot, and clears fault and download monitoring state, when the
' spEmsDisconnected handlers run. Monitor_Others_spEmsDisconnected rebuilds 23 hidden plot
' elements, one for each index 0 to 22, named and coloured from gsntgOthers_Yaxis and
' gcntgOthers_Yaxis, and then calls Monitor_Others_Labels_Update. That method first queues hiding
' of all eight legend label pairs through Monitor_Others_Labels_Initiate. It then shows each
' element whose gbntgOthers_Yaxis and gbOthers_Display flags are both set, fills up to eight
' legend slots, and records in gshntgOthers_Yaxis which element index each slot holds. Every
' control change goes through BeginInvoke, so it runs later on the form's thread in the order
' queued.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Graph Others"

  Public Sub Monitor_Others_spEmsDisconnected()

    ntgOthers.ClearGraph()

    ' Setup the Graph Elements
    ntgOthers.FormatAxisLeft = "%.2f"
    ntgOthers.XTime = True
    ntgOthers.FormatAxisBottom = "%H:%M:%S"
    ntgOthers.XLabel = "Time"
    ntgOthers.XGridNumber = 4
    gbntgOthers_YMinMax = True

    ' Add graph elements (The is the first element)
    With ntgOthers

      Dim i As Int32

      For i = 0 To 22
        ' AddElement is skipped on the first pass, so index 0 configures the element current after
        ' ClearGraph, and passes 1 to 22 each add one more. Element positions therefore line up
        ' with array indices 0 to 22, which Labels_Update depends on when it selects elements by
        ' Index.
        If i > 0 Then .AddElement()

        .ElementName = gsntgOthers_Yaxis(i)
        .ElementLineColor = gcntgOthers_Yaxis(i)
        ' Set the element as hidden on start up (Not in use / Value = 0)
        .ElementShow = False
      Next

    End With

    Monitor_Others_Labels_Update()

  End Sub

  Public Sub Monitor_Others_Labels_Update()

    Dim Index As Integer = 0
    Dim IndexCount As Integer = 0

    ' Initiate's hide requests are queued before any show request below, and BeginInvoke delegates
    ' run in the order posted. Any slot that is not refilled in this pass therefore ends up hidden
    ' and has an empty tooltip.
    Monitor_Others_Labels_Initiate()

    ' Which Cell to Display on the graph
    For Index = 0 To 22
      ' An element is shown only if both flags are set. Monitor_Others_Display_Initialize sets
      ' every gbOthers_Display entry to True, so after it runs only gbntgOthers_Yaxis decides.
      ' Example: if both flags are True only at indices 3 and 10, IndexCount reaches 2,
      ' gshntgOthers_Yaxis(0) = 3 and gshntgOthers_Yaxis(1) = 10, and legend slots 1 and 2 are
      ' shown while slots 3 to 8 stay hidden.
      If gbntgOthers_Yaxis(Index) And gbOthers_Display(Index) Then
        ' Setting Element chooses which element the following Element* properties read and write.
        ' ElementLineColor and ElementName in the branches below therefore belong to this Index.
        ' They are evaluated when BeginInvoke is called, not when the delegate later runs.
        ntgOthers.Element = Index
        ntgOthers.ElementShow = True
        IndexCount += 1
        ' IndexCount numbers the visible elements 1, 2, 3 and so on in index order. Slot n uses
        ' lblntgOthersn and lblLinentgOthersn and stores its element index at gshntgOthers_Yaxis(n
        ' - 1). A ninth or later visible element is still drawn on the plot, but no branch matches
        ' it, so it gets no legend entry.
        If IndexCount = 1 Then
          gshntgOthers_Yaxis(IndexCount - 1) = Index
          ' The line label takes the element's line colour as its fore colour, and the name label
          ' takes the element's name. Both are made visible, and the tooltip repeats the name on
          ' the name label.
          Me.BeginInvoke(New DelegateForForeColorToControl(AddressOf DelegateFunctionForForeColorToControl), lblLinentgOthers1, ntgOthers.ElementLineColor)
          Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblntgOthers1, ntgOthers.ElementName)
          Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgOthers1, True)
          Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgOthers1, True)
          Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgOthers1, ntgOthers.ElementName)
        ElseIf IndexCount = 2 Then
          gshntgOthers_Yaxis(IndexCount - 1) = Index
          Me.BeginInvoke(New DelegateForForeColorToControl(AddressOf DelegateFunctionForForeColorToControl), lblLinentgOthers2, ntgOthers.ElementLineColor)
          Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblntgOthers2, ntgOthers.ElementName)
          Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgOthers2, True)
          Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgOthers2, True)
          Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgOthers2, ntgOthers.ElementName)
        ElseIf IndexCount = 3 Then
          gshntgOthers_Yaxis(IndexCount - 1) = Index
          Me.BeginInvoke(New DelegateForForeColorToControl(AddressOf DelegateFunctionForForeColorToControl), lblLinentgOthers3, ntgOthers.ElementLineColor)
          Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblntgOthers3, ntgOthers.ElementName)
          Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgOthers3, True)
          Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgOthers3, True)
          Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgOthers3, ntgOthers.ElementName)
        ElseIf IndexCount = 4 Then
          gshntgOthers_Yaxis(IndexCount - 1) = Index
          Me.BeginInvoke(New DelegateForForeColorToControl(AddressOf DelegateFunctionForForeColorToControl), lblLinentgOthers4, ntgOthers.ElementLineColor)
          Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblntgOthers4, ntgOthers.ElementName)
          Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgOthers4, True)
          Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgOthers4, True)
          Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgOthers4, ntgOthers.ElementName)
        ElseIf IndexCount = 5 Then
          gshntgOthers_Yaxis(IndexCount - 1) = Index
          Me.BeginInvoke(New DelegateForForeColorToControl(AddressOf DelegateFunctionForForeColorToControl), lblLinentgOthers5, ntgOthers.ElementLineColor)
          Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblntgOthers5, ntgOthers.ElementName)
          Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgOthers5, True)
          Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgOthers5, True)
          Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgOthers5, ntgOthers.ElementName)
        ElseIf IndexCount = 6 Then
          gshntgOthers_Yaxis(IndexCount - 1) = Index
          Me.BeginInvoke(New DelegateForForeColorToControl(AddressOf DelegateFunctionForForeColorToControl), lblLinentgOthers6, ntgOthers.ElementLineColor)
          Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblntgOthers6, ntgOthers.ElementName)
          Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgOthers6, True)
          Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgOthers6, True)
          Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgOthers6, ntgOthers.ElementName)
        ElseIf IndexCount = 7 Then
          gshntgOthers_Yaxis(IndexCount - 1) = Index
          Me.BeginInvoke(New DelegateForForeColorToControl(AddressOf DelegateFunctionForForeColorToControl), lblLinentgOthers7, ntgOthers.ElementLineColor)
          Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblntgOthers7, ntgOthers.ElementName)
          Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgOthers7, True)
          Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgOthers7, True)
          Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgOthers7, ntgOthers.ElementName)
        ElseIf IndexCount = 8 Then
          gshntgOthers_Yaxis(IndexCount - 1) = Index
          Me.BeginInvoke(New DelegateForForeColorToControl(AddressOf DelegateFunctionForForeColorToControl), lblLinentgOthers8, ntgOthers.ElementLineColor)
          Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), lblntgOthers8, ntgOthers.ElementName)
          Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgOthers8, True)
          Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgOthers8, True)
          Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgOthers8, ntgOthers.ElementName)
        End If
      Else
        ' The hide is explicit because an element shown by an earlier call would otherwise stay
        ' visible after its flags are cleared.
        ntgOthers.Element = Index
        ntgOthers.ElementShow = False
      End If
    Next

  End Sub

  ''' <summary>
  ''' Queues hiding of all eight name labels and line labels and clears their tooltips.
  ''' Labels_Update calls this first, so afterwards only the slots it refills are visible.
  ''' </summary>
  Public Sub Monitor_Others_Labels_Initiate()

    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgOthers1, False)
    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgOthers2, False)
    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgOthers3, False)
    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgOthers4, False)
    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgOthers5, False)
    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgOthers6, False)
    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgOthers7, False)
    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblntgOthers8, False)

    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgOthers1, False)
    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgOthers2, False)
    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgOthers3, False)
    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgOthers4, False)
    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgOthers5, False)
    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgOthers6, False)
    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgOthers7, False)
    Me.BeginInvoke(New DelegateForVisibleToControl(AddressOf DelegateFunctionForVisibleToControl), lblLinentgOthers8, False)

    ' The tooltip is blanked so that a hidden slot does not keep the name of the element it showed
    ' last time.
    Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgOthers1, "")
    Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgOthers2, "")
    Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgOthers3, "")
    Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgOthers4, "")
    Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgOthers5, "")
    Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgOthers6, "")
    Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgOthers7, "")
    Me.BeginInvoke(New DelegateForTextToToolTip(AddressOf DelegateFunctionForTextToToolTip), ttMain, lblntgOthers8, "")

  End Sub

  ''' <summary>
  ''' Sets all 23 display flags to True. Nothing on the plot changes until
  ''' Monitor_Others_Labels_Update runs again and applies the flags.
  ''' </summary>
  Public Sub Monitor_Others_Display_Initialize()
    Dim i As Int32

    For i = 0 To 22
      gbOthers_Display(i) = True
    Next

  End Sub

#End Region

#Region "Monitor Faults"

  Public Sub Monitor_Faults_spEmsDisconnected()

    ' Forgets the last recorded fault code. It then queues resetting the fault group box caption
    ' and emptying the fault list, both of which run later on the form's thread.
    gsFaultCodeLast = ""
    Me.BeginInvoke(New DelegateForTextToControl(AddressOf DelegateFunctionForTextToControl), gbFaults, "FAULTS")
    Me.BeginInvoke(New DelegateForClearListBox(AddressOf DelegateFunctionForClearListBox), lbFaults)

  End Sub

#End Region

#Region "Monitor Download"

  Public Sub Monitor_Download_spEmsDisconnected()

    ' Any exception raised by Close is caught and discarded, so the two flags below are still
    ' cleared even when closing fails.
    Try
      gswMonitor.Close()
    Catch errorVariable As Exception

    End Try

    ' Both download monitoring flags are cleared only after the close attempt, whether or not that
    ' attempt succeeded.
    gbDownload_Monitor = False
    gbDownload_Monitor_File = False

  End Sub

#End Region

End Class
