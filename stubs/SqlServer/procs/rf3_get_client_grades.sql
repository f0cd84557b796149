-- rf3_get_client_grades: the grades a client uses (clsClientInfo.GradeList).
SELECT grade, description, bonded_flag FROM client_grade WHERE client = coalesce(@client, '') ORDER BY grade;
