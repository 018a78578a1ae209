// Stand-in for a Moodle site's web service, as GarviLin.UniLibrary.MoodleIntegration* call it:
// POST /webservice/rest/server.php?wstoken=..&wsfunction=..&moodlewsrestformat=json with the
// arguments form-encoded (users[0][username]=...). It listens on 127.0.0.1 and keeps in memory the
// users, cohorts and their members, enrolments and grades it is sent; one category (id 1) with one
// course (id 2) whose grade items are two manual marks (11, 12) and the course total (10).
// Functions: core_user_get_users_by_field, core_user_create_users, core_user_delete_users,
// core_cohort_create_cohorts, core_cohort_add_cohort_members, core_course_get_categories,
// core_course_get_courses_by_field, enrol_manual_enrol_users, enrol_manual_unenrol_users,
// gradereport_user_get_grade_items. A wrong token or a refused call answers as Moodle does,
// {"exception":..,"errorcode":..,"message":..}; functions that return nothing answer null.
// GET /state shows what it keeps; POST /grade?courseid=&userid=&itemid=&grade= sets a mark (as a
// teacher would in Moodle).
// Usage: MoodleServer <port> <token>
using System.Net;
using System.Text;
using System.Text.Json;
using System.Text.Json.Nodes;
using System.Web;

var port = args.Length > 0 ? int.Parse(args[0]) : 8091;
var token = args.Length > 1 ? args[1] : "unisystem-token";
var users = new List<JsonObject>();
var cohorts = new List<JsonObject>();
var enrolments = new List<JsonObject>();
var grades = new Dictionary<string, double>();
var categories = new JsonArray { new JsonObject { ["id"] = 1, ["name"] = "Khoa Công nghệ thông tin", ["parent"] = 0 } };
var courses = new JsonArray { new JsonObject { ["id"] = 2, ["fullname"] = "Lập trình cơ bản", ["shortname"] = "LTCB", ["categoryid"] = 1 } };
var items = new[] { (id: 11, name: "Bài kiểm tra 1", type: "manual"), (id: 12, name: "Bài kiểm tra 2", type: "manual"), (id: 10, name: "Tổng khóa học", type: "course") };
int nextUser = 100, nextCohort = 1;
object gate = new();

var listener = new HttpListener();
listener.Prefixes.Add($"http://127.0.0.1:{port}/");
listener.Start();
Console.WriteLine($"moodle stand-in on http://127.0.0.1:{port}/");
while (true)
{
    var ctx = await listener.GetContextAsync();
    string answer;
    try { lock (gate) answer = Handle(ctx.Request); }
    catch (Exception ex) { answer = Error("invalidparameter", ex.Message); }
    var bytes = Encoding.UTF8.GetBytes(answer);
    ctx.Response.ContentType = "application/json; charset=utf-8";
    ctx.Response.ContentLength64 = bytes.Length;
    ctx.Response.OutputStream.Write(bytes);
    ctx.Response.Close();
}

string Handle(HttpListenerRequest req)
{
    var path = req.Url.AbsolutePath;
    var q = HttpUtility.ParseQueryString(req.Url.Query);
    if (path == "/state")
        return new JsonObject { ["users"] = Arr(users), ["cohorts"] = Arr(cohorts), ["enrolments"] = Arr(enrolments) }.ToJsonString();
    if (path == "/grade")
    {
        grades[$"{q["courseid"]}/{q["userid"]}/{q["itemid"]}"] = double.Parse(q["grade"], System.Globalization.CultureInfo.InvariantCulture);
        return "null";
    }
    if (path != "/webservice/rest/server.php") return Error("invalidrecord", "Not found: " + path);
    if (q["wstoken"] != token) return Error("invalidtoken", "Invalid token - token not found");
    var f = HttpUtility.ParseQueryString(new StreamReader(req.InputStream, Encoding.UTF8).ReadToEnd());
    Console.WriteLine(q["wsfunction"]);
    switch (q["wsfunction"])
    {
        case "core_user_get_users_by_field":
        {
            var field = f["field"];
            var values = Indexed(f, "values").Select(k => f[k]).ToHashSet();
            // Moodle's core_user_get_users_by_field does not return passwords, but this stub
            // returns every stored field, the password included.
            return Arr(users.Where(u => values.Contains((string)u[field]))).ToJsonString();
        }
        case "core_user_create_users":
        {
            var created = new JsonArray();
            foreach (var i in Indices(f, "users"))
            {
                var name = f[$"users[{i}][username]"];
                if (users.Any(u => (string)u["username"] == name)) return Error("invalidparameter", "Username already exists: " + name);
                var u = new JsonObject { ["id"] = nextUser++ };
                foreach (var k in new[] { "username", "password", "firstname", "lastname", "email", "department", "idnumber", "auth" })
                    u[k] = f[$"users[{i}][{k}]"] ?? "";
                u["fullname"] = $"{u["firstname"]} {u["lastname"]}";
                users.Add(u);
                created.Add(new JsonObject { ["id"] = (int)u["id"], ["username"] = name });
            }
            return created.ToJsonString();
        }
        case "core_user_delete_users":
        {
            var ids = Indexed(f, "userids").Select(k => int.Parse(f[k])).ToList();
            if (ids.Any(id => !users.Any(u => (int)u["id"] == id))) return Error("invaliduser", "Invalid user");
            var names = users.Where(u => ids.Contains((int)u["id"])).Select(u => (string)u["username"]).ToList();
            users.RemoveAll(u => ids.Contains((int)u["id"]));
            foreach (var c in cohorts)
                foreach (var m in ((JsonArray)c["members"]).Where(m => names.Contains((string)m)).ToList())
                    ((JsonArray)c["members"]).Remove(m);
            enrolments.RemoveAll(e => ids.Contains((int)e["userid"]));
            return "null";
        }
        case "core_cohort_create_cohorts":
        {
            var created = new JsonArray();
            foreach (var i in Indices(f, "cohorts"))
            {
                var idnumber = f[$"cohorts[{i}][idnumber]"];
                if (cohorts.Any(c => (string)c["idnumber"] == idnumber)) return Error("cohortidnumberexists", "Cohort ID number is already used");
                var c = new JsonObject { ["id"] = nextCohort++, ["name"] = f[$"cohorts[{i}][name]"], ["idnumber"] = idnumber,
                    ["description"] = f[$"cohorts[{i}][description]"] ?? "", ["members"] = new JsonArray() };
                cohorts.Add(c);
                created.Add(new JsonObject { ["id"] = (int)c["id"], ["name"] = (string)c["name"], ["idnumber"] = idnumber });
            }
            return created.ToJsonString();
        }
        case "core_cohort_add_cohort_members":
        {
            var warnings = new JsonArray();
            foreach (var i in Indices(f, "members"))
            {
                // Moodle reads cohorttype[type] and usertype[type] to choose how to match (cohort
                // by id or idnumber, user by id, username or idnumber), but this stub ignores the
                // type and always matches the cohort by idnumber and the user by username.
                var c = cohorts.FirstOrDefault(x => (string)x["idnumber"] == f[$"members[{i}][cohorttype][value]"]);
                var name = f[$"members[{i}][usertype][value]"];
                if (c == null || !users.Any(u => (string)u["username"] == name))
                    warnings.Add(new JsonObject { ["warningcode"] = "1", ["message"] = "Cohort or user not found" });
                else if (!((JsonArray)c["members"]).Any(m => (string)m == name))
                    ((JsonArray)c["members"]).Add(name);
            }
            return new JsonObject { ["warnings"] = warnings }.ToJsonString();
        }
        case "core_course_get_categories":
            // Moodle filters categories by the criteria it is sent, but this stub ignores the
            // arguments and always returns its single category.
            return categories.ToJsonString();
        case "core_course_get_courses_by_field":
        {
            // Only field=category filters here, and any other field returns every course, whereas
            // Moodle also filters by id, ids, shortname and idnumber.
            var list = courses.Where(c => f["field"] != "category" || c["categoryid"].ToString() == f["value"]).Select(c => c.DeepClone());
            return new JsonObject { ["courses"] = new JsonArray(list.ToArray()), ["warnings"] = new JsonArray() }.ToJsonString();
        }
        case "enrol_manual_enrol_users":
        case "enrol_manual_unenrol_users":
        {
            foreach (var i in Indices(f, "enrolments"))
            {
                int user = int.Parse(f[$"enrolments[{i}][userid]"]), course = int.Parse(f[$"enrolments[{i}][courseid]"]);
                var role = int.Parse(f[$"enrolments[{i}][roleid]"] ?? "5");
                if (!users.Any(u => (int)u["id"] == user) || !courses.Any(c => (int)c["id"] == course))
                    return Error("invalidparameter", "Invalid parameter value detected");
                enrolments.RemoveAll(e => (int)e["userid"] == user && (int)e["courseid"] == course);
                if (q["wsfunction"] == "enrol_manual_enrol_users")
                    enrolments.Add(new JsonObject { ["userid"] = user, ["courseid"] = course, ["roleid"] = role });
            }
            return "null";
        }
        case "gradereport_user_get_grade_items":
        {
            var course = f["courseid"];
            if (!courses.Any(c => c["id"].ToString() == course)) return Error("invalidrecord", "Can't find data record in database table course.");
            var ug = new JsonArray();
            foreach (var u in users.Where(u => f["userid"] == null || u["id"].ToString() == f["userid"]))
            {
                var gi = new JsonArray();
                foreach (var it in items)
                {
                    double? g = grades.TryGetValue($"{course}/{u["id"]}/{it.id}", out var v) ? v : null;
                    if (it.type == "course")
                    {
                        // Here the course total is the mean of whichever manual marks are set, so
                        // marks 6 and 8 give 7 and a single mark 6 gives 6. Moodle instead
                        // computes the total according to the course's aggregation settings.
                        var marks = items.Where(x => x.type == "manual").Select(x => grades.TryGetValue($"{course}/{u["id"]}/{x.id}", out var m) ? (double?)m : null).Where(m => m != null).ToList();
                        g = marks.Count > 0 ? marks.Average() : null;
                    }
                    gi.Add(new JsonObject { ["id"] = it.id, ["itemname"] = it.name, ["itemtype"] = it.type, ["graderaw"] = g });
                }
                ug.Add(new JsonObject { ["courseid"] = int.Parse(course), ["userid"] = (int)u["id"], ["userfullname"] = (string)u["fullname"], ["gradeitems"] = gi });
            }
            return new JsonObject { ["usergrades"] = ug, ["warnings"] = new JsonArray() }.ToJsonString();
        }
        default:
            return Error("invalidrecord", "Can't find data record in database table external_functions.");
    }
}

static JsonArray Arr(IEnumerable<JsonObject> list) => new JsonArray(list.Select(o => o.DeepClone()).ToArray());

static IEnumerable<string> Indexed(System.Collections.Specialized.NameValueCollection f, string name) =>
    f.AllKeys.Where(k => k != null && k.StartsWith(name + "[")).OrderBy(k => k);

static IEnumerable<int> Indices(System.Collections.Specialized.NameValueCollection f, string name) =>
    Indexed(f, name).Select(k => int.Parse(k.Substring(name.Length + 1, k.IndexOf(']') - name.Length - 1))).Distinct();

static string Error(string code, string message) =>
    new JsonObject { ["exception"] = "moodle_exception", ["errorcode"] = code, ["message"] = message }.ToJsonString();
