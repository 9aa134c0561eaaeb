-- 02_statistics.sql: visit statistics (Core's Tracker.FlushRequestQueueCache).

-- Adds a day's unique users and page views to Tb_Statistics_Tracker, one row a day.
CREATE OR REPLACE FUNCTION dbo.nsp_statistics_incrementtracker(trackerdate timestamp, uniqueusers integer, pageviews integer)
RETURNS integer LANGUAGE plpgsql AS $$
BEGIN
    INSERT INTO dbo.tb_statistics_tracker AS t (trackerdateid, trackeruniqueusers, trackerpageviews)
    VALUES (date_trunc('day', trackerdate), uniqueusers, pageviews)
    ON CONFLICT (trackerdateid) DO UPDATE
        SET trackeruniqueusers = t.trackeruniqueusers + EXCLUDED.trackeruniqueusers,
            trackerpageviews = t.trackerpageviews + EXCLUDED.trackerpageviews;
    RETURN 0;
END $$;
