' Loads the financial setting rows for one apply type from the database, keeps one loaded list per
' apply type in a shared cache, and turns those settings into the display lines and net total of a
' POS order. GetFinancialItems is the entry point: the first request for a type creates a list and
' calls Load, and later requests return that same instance. GetTotals walks the settings in their
' loaded order and computes each charge from a fixed value or a percentage. It adds each charge to
' a running net, then handles the caller's extra items the same way and ends with a Net Total
' line. The type filters return new lists of cloned items, leaving the cached list's contents
' unchanged.
Imports Dramelio.Data
Imports Dramelio.Data.Tools
Imports Dramelio.Common

''' <summary>
''' A list of setting items that also implements the POS interface; instances come from Load or from
''' filtering another instance.
''' </summary>
Public Class POSFinaSettings 'physcially repersent the location where the setting is savd
    Inherits System.Collections.Generic.List(Of Dramelio.Financial.FinancialSettingItem)
    Implements POSFinaSettings.IPOSFinancialSetting
    ''' <summary>
    ''' One loaded settings list per apply type, keyed by the type converted to a string; this class
    ''' never removes or refreshes an entry once it is added.
    ''' </summary>
    Private Shared cachedFinSettings As Dictionary(Of String, Dramelio.Financial.IFinancialSettings)

    ''' <summary>
    ''' Adds a GetTotals overload that takes a POS order directly, so totals can read its SubTotal
    ''' and Items.
    ''' </summary>
    Public Interface IPOSFinancialSetting
        Inherits Dramelio.Financial.IFinancialSettings


        Function GetTotals(ByVal job As Tables.IPOSOrder, ByVal AddItems As Dramelio.Financial.FinancialSettingCollection) As Generic.List(Of Templates.ItemObject)

    End Interface
    ''' <summary>
    ''' Loads from the database only on the first request for an apply type; every later call with
    ''' that type returns the same object, so changes made to it are seen by all callers.
    ''' </summary>
    Public Shared Function GetFinancialItems(ByVal ApplyType As Dramelio.Financial.SettingApplyType) As Dramelio.Financial.IFinancialSettings
        If cachedFinSettings Is Nothing Then cachedFinSettings = New Dictionary(Of String, Dramelio.Financial.IFinancialSettings)
        If Not cachedFinSettings.ContainsKey(ApplyType) Then
            Dim ms As New POSFinaSettings
            ms.Load(ApplyType)
            cachedFinSettings.Add(ApplyType, ms)
            Return ms
        End If
        Return cachedFinSettings.Item(ApplyType)
        
    End Function
    ''' <summary>
    ''' Copies clones of the items whose ItemType matches into a new list, keeping their order; when
    ''' nothing matches, the result is an empty list.
    ''' </summary>
    Public Function GetITemsByType(ByVal type As Catalog.LineItemType) As Dramelio.Financial.IFinancialSettings Implements Dramelio.Financial.IFinancialSettings.GetITemsByType
        Dim filteredFin As New POSFinaSettings
        Dim cnt As Integer = Me.Count
        For i As Integer = 0 To cnt - 1
            If Me.Item(i).ItemType = type Then
                filteredFin.Add(CType(Me.Item(i).Clone, Dramelio.Financial.FinancialSettingItem))
            End If
        Next
        Return filteredFin
    End Function
    Public Function GetSalesTaxesItems() As Dramelio.Financial.IFinancialSettings Implements Dramelio.Financial.IFinancialSettings.GetSalesTaxesItems
        Return GetITemsByType(Catalog.LineItemType.SalesTaxItem)
    End Function
    Public Function GetTaxesItems() As Dramelio.Financial.IFinancialSettings Implements Dramelio.Financial.IFinancialSettings.GetTaxesItems
        Return GetITemsByType(Catalog.LineItemType.TaxesItem)
    End Function
    ''' <summary>
    ''' Casts the general job to a POS order and delegates to the overload below; a job of any other
    ''' type makes the cast throw, and the Try only rethrows it.
    ''' </summary>
    Public Function GetTotals(ByVal job As Interfaces.IJobCase, ByVal AddItems As Dramelio.Financial.FinancialSettingCollection) As Generic.List(Of Templates.ItemObject) Implements Dramelio.Financial.IFinancialSettings.GetTotals
        Try
            Return GetTotals(CType(job, Tables.IPOSOrder), AddItems)
        Catch exc As Exception
            Throw
        End Try
    End Function
#Region "oldcode"
    ''' <summary>
    ''' Each setting's charge is its fixed Value, Value percent of the order subtotal, or Value
    ''' percent of the total of its source item type. For example, Value 8 on a subtotal of 50 gives
    ''' 4, which raises net from 50 to 54.
    ''' </summary>
    Public Function GetTotals(ByVal job As Tables.IPOSOrder, ByVal AddItems As Dramelio.Financial.FinancialSettingCollection) As Generic.List(Of Templates.ItemObject) Implements IPOSFinancialSetting.GetTotals
        Dim arr As New Generic.List(Of Templates.ItemObject)
        Dim net As Decimal = job.SubTotal
        For i As Integer = 0 To Me.Count - 1
            With Me.Item(i)
                ' -1 marks a value type that no case handles; such a setting gets no display line.
                Dim res As Decimal = -1
                Select Case .ValueType
                    Case Dramelio.Financial.SettingValueType.Fixed
                        ' Sales tax and subtotal settings still get a 00.00 line, but they never
                        ' add to net.
                        If .ItemType = Catalog.LineItemType.SalesTaxItem Then
                            res = 0
                        ElseIf .ItemType = Catalog.LineItemType.SubTotalItem Then
                            res = 0
                        Else
                            res = .Value
                            net += res
                        End If
                    Case Dramelio.Financial.SettingValueType.SubTotalPrecentage
                        If .ItemType = Catalog.LineItemType.SalesTaxItem Then
                            res = 0
                        ElseIf .ItemType = Catalog.LineItemType.SubTotalItem Then
                            res = 0
                        Else
                            res = (.Value * job.SubTotal) / 100
                            net += res
                        End If
                    Case Dramelio.Financial.SettingValueType.OtherItemPrecentage
                        If .ItemType = Catalog.LineItemType.SalesTaxItem Then
                            res = 0
                        ElseIf .ItemType = Catalog.LineItemType.SubTotalItem Then
                            res = 0
                        Else
                            ' Value 10 with a source type total of 30 gives 3.
                            res = (.Value * job.Items.GetTotalByType(.SourceValueItemType)) / 100
                            net += res
                        End If
                End Select
                If res <> -1 Then
                    ' The format pads to at least two integer digits and two decimals, so 4 is
                    ' shown as 04.00.
                    Dim so As New Templates.ItemObject(.DisplayName, res.ToString("00.00"), CInt(.ItemType))
                    arr.Add(so)
                End If
            End With
        Next
        ''---Calculate Custom Financial Items 
        If Count = 0 Then
            ' With no settings loaded, net is the order subtotal; otherwise it is the order
            ' subtotal plus the computed charges.
            net = job.SubTotal
        End If

        ' Extra items have no sales tax or subtotal exclusion, so every handled value type adds to
        ' net; when AddItems is Nothing, this step is skipped.
        If Not AddItems Is Nothing Then
            For i As Integer = 0 To AddItems.Count - 1
                Dim sfc As Dramelio.Financial.FinancialSettingItem = AddItems.Item(i)
                Dim res As Decimal = -1
                Select Case sfc.ValueType
                    Case Dramelio.Financial.SettingValueType.Fixed
                        res = sfc.Value
                        net += res
                    Case Dramelio.Financial.SettingValueType.SubTotalPrecentage
                        res = (sfc.Value * job.SubTotal) / 100
                        net += res
                    Case Dramelio.Financial.SettingValueType.OtherItemPrecentage
                        res = (sfc.Value * job.Items.GetTotalByType(sfc.SourceValueItemType)) / 100
                        net += res
                End Select
                If res <> -1 Then
                    Dim so As New Templates.ItemObject(sfc.DisplayName, res.ToString("00.00"), CInt(sfc.ItemType))
                    arr.Add(so)
                End If

            Next
        End If
        ' The final line always carries the net total, whatever lines came before it.
        arr.Add(New Templates.ItemObject("Net Total", net.ToString("00.00"), Dramelio.Catalog.LineItemType.NetTotalItem))
        Return arr
    End Function
#End Region

    ''' <summary>
    ''' Appends the rows for the apply type ordered by SortOrder; it does not clear existing items
    ''' first, so loading twice into one instance repeats them.
    ''' </summary>
    Public Sub Load(ByVal applyTo As Dramelio.Financial.SettingApplyType) Implements Dramelio.Financial.IFinancialSettings.Load

        Using rd As System.Data.IDataReader = DbTools.ExecuteReader("Select * from FinancialSettings where Applyto=" & applyTo & " Order By SortOrder", Nothing, Common.Services.GetConnectionString)
            While rd.Read

                Dim si As New Dramelio.Financial.FinancialSettingItem
                ' Each row fills a new item from the reader's current record.
                si.Fill(rd)
                Me.Add(si)
            End While
        End Using

    End Sub

End Class
