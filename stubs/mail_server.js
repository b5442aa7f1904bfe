// Stand-in for the developer's mail server (mailserver.example, port 587 on 127.0.0.1): SMTP with STARTTLS on
// the self-signed certificate beside it (mailserver.pem, trusted with cert-sync), TLS 1.0 allowed for Mono's
// SmtpClient, any login accepted. Each message received is kept as <n>.eml in the folder given.
// Usage: node mail_server.js FOLDER
const fs = require("fs");
const path = require("path");
const { SMTPServer } = require("smtp-server");
const folder = process.argv[2];

const server = new SMTPServer({
  cert: fs.readFileSync(path.join(__dirname, "mailserver.pem")),
  key: fs.readFileSync(path.join(__dirname, "mailserver.key")),
  minVersion: "TLSv1",
  ciphers: "DEFAULT:@SECLEVEL=0",
  onAuth(auth, session, callback) {
    callback(null, { user: auth.username });
  },
  onData(stream, session, callback) {
    const chunks = [];
    stream.on("data", (chunk) => chunks.push(chunk));
    stream.on("end", () => {
      fs.mkdirSync(folder, { recursive: true });
      fs.writeFileSync(path.join(folder, `${fs.readdirSync(folder).length + 1}.eml`), Buffer.concat(chunks));
      callback();
    });
  },
});
server.listen(587, "127.0.0.1");
