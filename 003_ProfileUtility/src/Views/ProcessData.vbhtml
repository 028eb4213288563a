<!DOCTYPE html>
<!-- The page "/data" of the ProcessView web server (ViewModule): set points and process values, from WebGridView2. -->
<html>
<head>
<meta charset="utf-8">
<meta http-equiv="refresh" content="5">
<title>ProcessView: Process Data</title>
<style>table { border-collapse: collapse; } th, td { border: 1px solid #888; padding: 4px 8px; }</style>
</head>
<body>
<h2>ProcessView: Process Data</h2>
@Model.DataTable2
<p><a href="/">Controllers</a></p>
</body>
</html>
