Public Class view_dettagli_tabella_lavorazioni

End Class
