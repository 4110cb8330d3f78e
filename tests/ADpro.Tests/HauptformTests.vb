Imports ADpro

Public Class HauptformTests

    <Fact>
    Public Sub ScanZeigtJedenSteckplatzDesSystems()
        Using h = Rack.Von(1)
            Assert.Equal(Parameter.SlotMax, h.Modulliste.Count)
            Assert.Equal("CPU" & vbLf & "T11", h.Tile(0).Modulbezeichner)
            Assert.Equal(2, h.Tile(1).Moduladresse)
            Assert.IsNotType(Of basisModul)(h.Modulliste(15))
        End Using
    End Sub
End Class
