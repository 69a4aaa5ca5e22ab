Partial Class ExifData
End Class
